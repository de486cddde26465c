' Edits the extra catalogue fields of one media article and writes a CSV export of the company's
' media articles. The constructor sizes and places the window, sets up rescaling, and copies
' values from the passed GestioneMedias into text boxes and four combo boxes. All four combos are
' fed from one lookup dictionary, split by key prefix. The back button writes the edited values
' back into that same object, sets the close flag and closes the form; the FormClosing handler
' cancels any close without that flag. The export button asks for confirmation, loads rows through
' a stored procedure and writes one escaped CSV line per eligible row.
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO

Public Class A030_ArticoliAnagrafica_Altro

    ''' <summary>
    ''' Created at the end of the constructor's layout step and disposed in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A030_ArticoliAnagrafica_Altro"
    Private Const MSGPREFX As String = "XXXX"

    ''' <summary>
    ''' gestione dei container MDI
    ''' </summary>
    ''' <remarks></remarks>
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' The offsets are added to the shared scaling constants when the rescale helper is built, and
    ''' are forced to 0 when there is no MDI container.
    ''' </summary>
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    ''' <summary>
    ''' A Boolean assigned Nothing starts as False. Only _bnBack_Click sets it True, so until then
    ''' FormClosing cancels every close request.
    ''' </summary>
    Private _chiudi As Boolean = Nothing

    ''' <summary>
    ''' Replaced in the constructor by the media argument. The back button writes into whichever
    ''' object this field holds at that time.
    ''' </summary>
    Private _gestioneMedia As New GestioneMedias

    ''' <summary>
    ''' Pass Nothing as contenitoreMDI for a standalone window. Any exception here is traced and
    ''' shown, not rethrown, so the caller still gets a form, possibly with some controls left
    ''' unfilled.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object _
                   , ByVal contenitoreMDI As System.Windows.Forms.Form _
                   , ByVal offsetMDIX As Decimal _
                   , ByVal offsetMDIY As Decimal _
                   , ByRef media As GestioneMedias)
        Try
            Me.InitializeComponent()

            '''GESTIONE COMUNE DEL FORM
            '******************************************

            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            With Me
                'Dimensiono il FORM PRINCIPALE
                .Width = 486
                .Height = 527
                .Font = New System.Drawing.Font(Me.Font.FontFamily, CSng(8.25D), Me.Font.Style)

                ' Inside an MDI container the window goes to its top-left corner; otherwise it is
                ' placed at 280,35.
                If Not IsNothing(Me._contenitoreMDI) Then
                    Me.Location = New Point(0, 0)
                Else
                    Me.Location = New Point(280, 35)
                End If

                If Not IsNothing(.
                        _contenitoreMDI) Then
                    .MdiParent = .
                        _contenitoreMDI
                Else
                    ' With no container, the rescale helper below uses only the shared title-bar
                    ' and border constants, with no added offset.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            'Imposto le info di ridimensionamento automatico del FORM
            Me._CLSrescaleForm = New Retail.RidimensionamentoForm(Me, 1024, 768, ((Retail.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY)), ((Retail.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX)), Retail.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Retail.Libreria_Impostazioni._VG_SCALING_offsetFonts, Retail.Libreria_Impostazioni._VG_SCALING_antisbordo, 486, 527)

            Call Me.CaricaImmagini()
            Call Me.CaricaTesti()

            If Libreria_Impostazioni._VG_errMode = enErrorMode.eM_Debug Then
            End If

            ''***************************************

            Me._gestioneMedia = media
            With Me._gestioneMedia
                Me._txtReleaseDiscogs.Text = ._releaseIdDiscogs_
                Me._txtqtaformato.Text = ._formatQty_
                Me._txt_PrezzoLordo.Text = ._przLordo_
                Me._txtScontoPerc.Text = ._sconto_
                Me._chkOfferta.Checked = ._acceptOffer_
                Me._txtEtichetta.Text = ._etichetta_
                Me._txt_titolo.Text = ._titolo_
                Me._txtAutore.Text = ._autore_
                Me._txt_locazione.Text = ._location_
                'RECUPERO CONDIZIONI
                Dim dict As New Dictionary(Of String, String)
                ' One dictionary serves all four combos, and each call below keeps only its own
                ' key prefix.
                dict = Me._gestioneMedia.RecuperaInfoTipoCondizionidaDB(0)
                ' For example, with keys "4A01" and "5A02", the prefix "4A" leaves only "4A01" in
                ' the disc combo, which then preselects the stored code.
                Call gestioneCombo(dict, _cmbCondizioniDisco, ._condizioneDisco_, "4A")
                Call gestioneCombo(dict, _cmbCondizioniCopertina, ._condizioneCopertina_, "5A")
                Call gestioneCombo(dict, _cmbReparto, ._reparto_, "6A")
                Call gestioneCombo(dict, _cmbCategoria, ._categoria_, "7A")
            End With


        Catch ex As Exception
            Dim errMSG As String = Nothing
            errMSG = Retail.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode)
            Retail.Msg.Err(errMSG, True, 0)
        End Try
    End Sub
    Private Sub CaricaImmagini()
        '-------------------------------------------------------------------
        '***CARICAMENTO DELLE IMMAGINI STANDARD DEL FORM
        Try
            With Me

            End With
        Catch ex As Exception
            Dim errMSG As String = Nothing
            errMSG = Retail.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode)
            Retail.Msg.Err(errMSG, True, 0)
        End Try
    End Sub
    Private Sub CaricaTesti()


        '-------------------------------------------------------------------
        '***CARICAMENTO DELLE TESTI STANDARD DEL FORM
        Try


        Catch ex As Exception
            Dim errMSG As String = Nothing
            errMSG = Retail.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode)
            Retail.Msg.Err(errMSG, True, 0)
        End Try
    End Sub

    Private Sub _bnBack_Click(sender As Object, e As EventArgs) Handles _bnBack.Click
        Try
            With Me._gestioneMedia
                ' An empty box gives 0; otherwise the trimmed text is converted. Non-numeric text
                ' throws, the catch reports it, and the form stays open, while fields assigned on
                ' earlier lines keep their new values.
                ._releaseIdDiscogs_ = If(Me._txtReleaseDiscogs.Text.Trim() = String.Empty, 0, CLng(Me._txtReleaseDiscogs.Text.Trim))
                ._formatQty_ = If(Me._txtqtaformato.Text.Trim() = String.Empty, 0, CInt(Me._txtqtaformato.Text.Trim))
                ._przLordo_ = If(Me._txt_PrezzoLordo.Text.Trim() = String.Empty, 0, CDec(Me._txt_PrezzoLordo.Text.Trim))
                ._sconto_ = If(Me._txtScontoPerc.Text.Trim() = String.Empty, 0, CDec(Me._txtScontoPerc.Text))
                ._acceptOffer_ = Me._chkOfferta.Checked
                ._etichetta_ = Me._txtEtichetta.Text.Trim
                ._titolo_ = Me._txt_titolo.Text.Trim
                ' Built from the category combo's display text, not its key. For example, author
                ' A, title T and a shown category C give "A - T - C".
                ._descrizioneEsterna_ = Me._txtAutore.Text.Trim & " - " & Me._txt_titolo.Text.Trim & " - " & Me._cmbCategoria.Text.Trim()
                ._autore_ = Me._txtAutore.Text.Trim()
                ._location_ = Me._txt_locazione.Text.Trim()
                ' SelectedValue is Nothing when no item is selected, which is stored as an empty
                ' string; otherwise the dictionary key is stored.
                ._condizioneDisco_ = IIf(IsNothing(Me._cmbCondizioniDisco.SelectedValue), String.Empty, CStr(Me._cmbCondizioniDisco.SelectedValue))
                ._condizioneCopertina_ = IIf(IsNothing(Me._cmbCondizioniCopertina.SelectedValue), String.Empty, CStr(Me._cmbCondizioniCopertina.SelectedValue))
                ._reparto_ = IIf(IsNothing(Me._cmbReparto.SelectedValue), String.Empty, CStr(Me._cmbReparto.SelectedValue))
                ._categoria_ = IIf(IsNothing(Me._cmbCategoria.SelectedValue), String.Empty, CStr(Me._cmbCategoria.SelectedValue))
            End With

            ' The flag must be set before Close, or FormClosing would cancel it.
            Me._chiudi = True
            Me.Close()
        Catch ex As Exception
            Dim errMSG As String = Nothing
            errMSG = Retail.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode)
            Retail.Msg.Err(errMSG, True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Because the flag is False until the back button runs, the window cannot be closed any other
    ''' way, so edits always pass through the write-back above.
    ''' </summary>
    Private Sub A030_ArticoliAnagrafica_Altro_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not Me._chiudi Then
                e.Cancel = True
            End If
        Catch ex As Exception
            Dim errMSG As String = Nothing
            errMSG = Retail.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode)
            Retail.Msg.Err(errMSG, True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Runs only after a close that FormClosing allowed.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            '''GESTIONE COMUNE DEL FORM
            '******************************************

            'Disalloco l'oggetto che gestisce il ridimensionamento del FORM
            Me._CLSrescaleForm.Dispose()
            ' The field is cleared after Dispose. A False result from the GC helper that follows
            ' is turned into an exception, so it is reported through the same trace-and-show path.
            Me._CLSrescaleForm = Nothing

            'Pulisco la memoria GC
            If F_Application.Clean_GC() = False Then
                'Non sono riuscito a ripulire la memoria GC
                Throw New Exception("Error on cleaning GC.")
            End If

            '***************************************

        Catch ex As Exception
            Dim errMSG As String = Nothing
            errMSG = Retail.GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Retail.Libreria_Impostazioni._VG_errMode)
            Retail.Msg.Err(errMSG, True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Binds a combo to the dictionary entries whose key starts with filtro, or to the whole
    ''' dictionary when filtro is Nothing, and then selects selectedValue by key.
    ''' </summary>
    Private Sub gestioneCombo(dictBase As Dictionary(Of String, String), ByVal sender As Object, ByVal selectedValue As Object, Optional filtro As Object = Nothing)
        Try
            Dim filterDict As Dictionary(Of String, String) = Nothing
            If Not IsNothing(filtro) Then
                filterDict = New Dictionary(Of String, String)
                For Each pair As KeyValuePair(Of String, String) In dictBase
                    If pair.Key.StartsWith(CStr(filtro)) Then
                        filterDict.Add(pair.Key, pair.Value)
                    End If
                Next
            End If
            With DirectCast(sender, Windows.Forms.ComboBox)
                .DisplayMember = "Value"
                .ValueMember = "Key"
                ' A BindingSource over a dictionary exposes KeyValuePair items, whose Key and
                ' Value properties match the member names set just above.
                .DataSource = New BindingSource(IIf(IsNothing(filterDict), dictBase, filterDict), Nothing)
                .SelectedValue = CStr(selectedValue)
            End With
        Catch ex As Exception
            ' Rethrown, so the constructor's handler reports the failure.
            Throw ex
        End Try
    End Sub

    Private Sub _bnExpDiscogs_Click(sender As Object, e As EventArgs) Handles _bnExpDiscogs.Click
        Try

            ' The file is written and the success message shown only when the user confirms.
            If Msg.Question("Si stà per creare il file di export per Discogs, Continuare?", True, 0) Then
                Me.createFileForDiscogs()
                Msg.Info("File creato con Successo.", True, 0)
            End If
        Catch ex As Exception

            Dim errMSG As String = GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            Msg.Err(errMSG, True, 0)
        End Try
    End Sub

    Private Sub createFileForDiscogs()
        Try


            ' The file at the fixed path is overwritten, not appended to, and written as ASCII.
            ' Using closes it even when an exception propagates.
            Using sw As StreamWriter = New StreamWriter("C:\PROGETTI_RETAIL\Data_FOR_DISCOGS.csv", False, System.Text.Encoding.ASCII)
                'Write the columns.
                sw.WriteLine("release_id,media_condition,sleeve_condition,price,comments,accept_offer,status,external_id,location,weight,format_quantity")
                For Each Row As DataRow In Me.RecuperaInfodaDBforExport().Rows
                    ' Rows without a release id are skipped, as are rows whose quantity is 0 or
                    ' negative; for example, a quantity of 2 is written and a quantity of 0 is
                    ' not.
                    If CLng(Row("RELEASE_ID")) = 0 Then
                        Continue For
                    Else
                        If CDbl(Row("MOVEON_QUANTITA")) <= 0 Then
                            Continue For
                        End If
                        ' Field order must match the header line written above. Text fields go
                        ' through transformData; price and weight are written with a dot as the
                        ' decimal separator, and ids, offer flag and quantity exactly as ToString
                        ' gives them. Status is always "For Sale".
                        sw.WriteLine(Row("RELEASE_ID").ToString().Trim + "," +
                                     transformData(Row("MEDIA_CONDITION").ToString()) + "," +
                                     transformData(Row("SLEEVE_CONDITION").ToString()) + "," +
                                     Convert.ToString(Row("PRICE"), System.Globalization.CultureInfo.InvariantCulture) + "," +
                                     transformData(Row("COMMENTS").ToString()) + "," +
                                     Row("ACCEPT_OFFER").ToString() + "," +
                                     "For Sale," +
                                     Row("EXTERNAL_ID").ToString() + "," +
                                     transformData(Row("LOCATION").ToString()) + "," +
                                     Convert.ToString(Row("WEIGHT"), System.Globalization.CultureInfo.InvariantCulture) + "," +
                                     Row("FORMAT_QUANTITY").ToString())
                    End If

                Next
            End Using

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns the rows for the current company as filled by the export stored procedure. Errors
    ''' propagate to the export button's handler.
    ''' </summary>
    Private Function RecuperaInfodaDBforExport() As DataTable
        Dim ret As New DataTable("T")

        Try

            '-------------------------------------------------------------------------------------------
            '   Eseguo il caricamento dei dati degli articoli per l'export
            '-------------------------------------------------------------------------------------------
            Dim [ParamArray](0) As SqlClient.SqlParameter
            Using cn As New SqlConnection(GestioneDB.CNS)
                cn.Open()

                ' The company key is passed as an NChar(3) input parameter.
                [ParamArray](0) = GestioneDB.GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
                ' No transaction object is passed, and the connection is closed when the Using
                ' block ends.
                GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_ARTICOLI_MEDIA_EXP", [ParamArray], ret)
            End Using
        Catch ex As Exception
            Throw ex
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Escapes one CSV field. Every quote is doubled, and the whole value is wrapped in quotes only
    ''' when it contains a comma or a quote. For example, 7" a,b becomes "7"" a,b". Input must not be Nothing.
    ''' Callers pass ToString of a column, so DBNull arrives as an empty string.
    ''' </summary>
    Private Function transformData(input As String) As String
        Try

            ' Quotes are doubled before the wrap test, so the test on the next check still sees
            ' them and the wrapped field stays valid CSV.
            If input.IndexOf("""") <> -1 Then
                input = input.Replace("""", """""")
            End If
            If input.IndexOf(",") <> -1 OrElse input.IndexOf("""") <> -1 Then
                input = """" & input & """"
            End If


            Return input
        Catch ex As Exception
            Throw ex
        End Try
    End Function


End Class
