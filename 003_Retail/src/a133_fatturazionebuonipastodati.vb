Imports System.Data.SqlClient

''' <summary>
''' Dialog that edits the invoiced and excluded counts for one voucher issuer and face value. The
''' two textboxes are kept balanced against the counts received in the constructor, and on confirm
''' the values are saved and passed back to the caller.
''' </summary>
Public Class A133_FatturazioneBuoniPastoDati
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A133_FatturazioneBuoniPastoDati"
    Private Const MSGPREFX As String = "0020"
    '
    Private _contenitoreMDI As Form = Nothing                          'Maschera "contenitore" mdiparent
    Private _chiamante As Object = Nothing                             'Maschera chiamante (se la maschera è come popup)
    Private _offsetMDIX As Decimal = 0D
    Private _offsetMDIY As Decimal = 0D
    '
    Dim _qtaDaFatturare As Double
    Dim _qtaEsclusi As Double
    Dim _codScontrino As String
    Dim _codEmittente As String
    Dim _taglio As Decimal
    Dim _isNumeric As Boolean
    '
    Dim _conn As SqlConnection
    '
    ''' <summary>
    ''' Costruttore con parametri
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal chiamante As Object, _
                   ByVal contenitoreMDI As Form, _
                   ByVal offsetMDIX As Decimal, _
                   ByVal offsetMDIY As Decimal, _
                   ByVal codscontrino As String, _
                   ByVal codemittente As String, _
                   ByVal qtaDaFatturare As Double, _
                   ByVal qtaEsclusi As Double, _
                   ByVal taglio As Double)
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()
            ' Passa il riferimento alla maschera chiamante (da richiamare se occorre devo fare un refresh ecc.)
            _chiamante = chiamante
            ' Passa il riferimento al form contenitore MDI (questo è il parent della maschera)
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            '
            With Me
                ' Setup generale del form
                .Width = 243
                .Height = 168
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(CDec(8.25)), .Font.Style)
                .Location = New Point(390, 285)
                ' mi piazzo al centro, ipotizzando che il form si apra sulla form chiamante...
                If Not IsNothing(._contenitoreMDI) Then
                    ' se il form e' aperto come MDI child ... paziente!
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0D
                    ._offsetMDIY = 0D
                End If
            End With
            ' The design size 243x168 must match Width and Height set above, or rescaling distorts
            ' the layout.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 243, 168)
            ' Carica le immagini
            Call CaricaImmagini()
            ' Carica i testi utilizzando la localizzazione desiderata
            Call CaricaTesti()
            If _VG_errMode = enErrorMode.eM_Debug Then
            End If
            _codScontrino = codscontrino
            _codEmittente = codemittente
            _qtaDaFatturare = qtaDaFatturare
            _qtaEsclusi = qtaEsclusi
            ' The Double argument is stored in a Decimal field and later sent to the database as
            ' Float.
            _taglio = taglio
            Me.ShowQta()
            ' The designer creates Conferma disabled, so any exception above leaves it disabled
            ' and nothing can be saved from this dialog.
            _bnConferma.Enabled = True
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' caricamento immagini
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()
        Try
            With Me
                ' ... immagini
            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Impostazione testi tramite localizzazione.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " & _DG("00200001")
                ._lblBuoniDaFatturare.Text = _DG("00200002")
                ._lblBuoniEsclusi.Text = _DG("00200003")
                ._bnConferma.Text = _DG("00200004")
                ._bnAnnulla.Text = _DG("00200005")
            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Event-handler per la chiusura finestra
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Event-handler per la chiusura finestra
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Me_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not Clean_GC() Then Throw New Exception("Error on cleaning GC.")
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Annullamento e chiusura della finestra
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Mostra le quantità nelle textbox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowQta()
        ' This also discards anything the user typed, because both boxes go back to the counts
        ' received in the constructor.
        _txtBuoniDaFatturare.Text = _qtaDaFatturare.ToString()
        _txtBuoniEsclusi.Text = _qtaEsclusi.ToString()
    End Sub
    ''' <summary>
    ''' Pulisce i campi se richiesto e da il focus al controllo passato per ref
    ''' </summary>
    ''' <param name="ctr"></param>
    ''' <param name="flag"></param>
    ''' <remarks></remarks>
    Private Sub Clear(ByRef ctr As Control, Optional ByVal flag As Boolean = True)
        ' Every shown caller passes False, so no field is cleared and only the focus moves.
        If flag Then Call ClearInput(Me)
        ctr.Focus()
    End Sub
    ''' <summary>
    ''' Controlla che le textbox non siano vuote, se lo è fa visualizzare il messaggio
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckIsEmpty() As Boolean
        ' Controls are visited in collection order, so the excluded box is reported before the
        ' to-invoice box. Only the first problem found is reported.
        For Each Ctr As Control In Me.Controls
            ' The match is on the exact type name, so a TextBox subclass would not be checked.
            If Ctr.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                If Ctr.Text = "" Then
                    ' Messaggio nella textbox corrispondente
                    Select Case Ctr.Name
                        Case "_txtBuoniDaFatturare"
                            Msg.Info(_DG("00200501"), True, 0)
                            Call Clear(_txtBuoniDaFatturare, False)
                            Return True
                        Case "_txtBuoniEsclusi"
                            Msg.Info(_DG("00200502"), True, 0)
                            Call Clear(_txtBuoniEsclusi, False)
                            Return True
                    End Select
                End If
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Controlla se tutte le textbox sono numeriche, in caso negativo fa visualizzare il messaggio
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckIsNotNumeric() As Boolean
        For Each Ctr As Control In Me.Controls
            If Ctr.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                ' Controlla se la textbox contiene gia una stringa non numerica e non vuota
                If Not IsNumeric(Ctr.Text) And Not Ctr.Text = "" Then
                    ' Messaggio nella textbox corrispondente
                    Select Case Ctr.Name
                        Case "_txtBuoniDaFatturare"
                            Msg.Info(_DG("00200503"), True, 0)
                            Call Clear(Ctr, False)
                            Return True
                        Case "_txtBuoniEsclusi"
                            Msg.Info(_DG("00200504"), True, 0)
                            Call Clear(Ctr, False)
                            Return True
                    End Select
                End If
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Conferma le quantità dei buoni
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _bnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnConferma.Click
        Dim cmd As SqlCommand = Nothing
        Try
            Dim errCode As Short = 0
            '
            If IsNothing(_conn) Then _conn = New SqlConnection
            ' The connection opens before validation, but the Finally block still closes it when
            ' validation exits early.
            _conn.ConnectionString = CNS(0)
            _conn.Open()
            ' Controlla che non ci siano textbox vuote
            If CheckIsEmpty() Then
                ' After a failed check, both boxes are reset to the original counts.
                Call Me.ShowQta()
                Exit Sub
            End If
            ' Controlla che le quantita' siano numeriche
            If CheckIsNotNumeric() Then
                Call Me.ShowQta()
                Exit Sub
            End If
            ' Controlla che non ci siano valori negativi nelle textbox
            If CheckIsNotNegative() Then
                Call Me.ShowQta()
                Exit Sub
            End If
            cmd = _conn.CreateCommand()
            Call UpdateOnScontriniBuoniPasto(cmd, errCode)
            ' Any nonzero code means the save failed. The dialog stays open and the caller's grid
            ' is not touched.
            If errCode Then
                Msg.Err(_DG("88880505"), True, 0)
                Exit Sub
            End If
            ' The caller must be an A132_FatturazioneBuoniPasto, with the excluded count passed
            ' first. If this cast fails, the database row has already been updated.
            CType(_chiamante, A132_FatturazioneBuoniPasto).CallSetRowOnGrid(Double.Parse(_txtBuoniEsclusi.Text), Double.Parse(_txtBuoniDaFatturare.Text))
            Me.Close()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Procedura che aggiorna le quantità esclusi e da fatturare del buono.
    ''' </summary>
    ''' <param name="cmd"></param>
    ''' <remarks></remarks>
    Private Sub UpdateOnScontriniBuoniPasto(ByVal cmd As SqlCommand, ByRef errCode As Short)
        Try
            With cmd
                .CommandText = "SP_UPDATE_SCONTRINI_BUONIPASTO"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@codscontrino", ParameterDirection.Input, _codScontrino, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codemittente", ParameterDirection.Input, _codEmittente, SqlDbType.NChar, 16)
                AddParameter(cmd, "@taglio", ParameterDirection.Input, _taglio, SqlDbType.Float, 0)
                AddParameter(cmd, "@esclusi", ParameterDirection.Input, Double.Parse(_txtBuoniEsclusi.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@dafatturare", ParameterDirection.Input, Double.Parse(_txtBuoniDaFatturare.Text), SqlDbType.Float, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            ' The exception is already reported above, so the caller shows a second, generic
            ' message.
            errCode = -1
        End Try
    End Sub
    ''' <summary>
    ''' Gestisce le quantita' delle buoni esclusi al variare della textbox
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _txtBuoniEsclusi_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtBuoniEsclusi.KeyUp
        Try
            If _txtBuoniEsclusi.Text.Length > 0 AndAlso (IsNumeric(_txtBuoniEsclusi.Text) And IsNumeric(_txtBuoniDaFatturare.Text)) Then
                ' The change is measured against the original excluded count, not the other box,
                ' so repeated edits do not pile up. For example, with 10 to invoice and 2
                ' excluded, typing 5 gives var = 3, and the to-invoice box shows 7. The total
                ' stays at 12.
                Dim var As Double = GetVariazione(Double.Parse(_txtBuoniEsclusi.Text), True)
                If var > 0 Then
                    ' Both branches amount to original minus var. The Double result is assigned to
                    ' Text by implicit conversion.
                    _txtBuoniDaFatturare.Text = _qtaDaFatturare - GetValueUnSign(var)
                ElseIf var < 0 Then
                    _txtBuoniDaFatturare.Text = _qtaDaFatturare + GetValueUnSign(var)
                Else
                    ' With no change, ShowQta also puts the other box back to its original count.
                    ShowQta()
                End If
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Resituisce il valore senza segno
    ''' </summary>
    ''' <param name="value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetValueUnSign(ByVal value As Double) As Double
        If value > 0 Then
            Return value
        ElseIf value < 0 Then
            Return value * -1
        Else
            ' For a Double this returns 0. The KeyUp handlers never pass 0 here.
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Ritorna la variazione delle quantita'
    ''' </summary>
    ''' <param name="qta">quantita' dalle textbox</param>
    ''' <param name="fEsclusi">flag se e' stata richiamata dalle esclusi o da fatturare</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetVariazione(ByVal qta As Double, ByVal fEsclusi As Boolean) As Double
        If fEsclusi Then
            Return qta - _qtaEsclusi
        Else
            Return qta - _qtaDaFatturare
        End If
    End Function
    ''' <summary>
    ''' Gestisce le quantita' delle buoni da fatturare al variare della textbox
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _txtBuoniDaFatturare_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtBuoniDaFatturare.KeyUp
        Try
            If _txtBuoniDaFatturare.Text.Length > 0 AndAlso (IsNumeric(_txtBuoniEsclusi.Text) And IsNumeric(_txtBuoniDaFatturare.Text)) Then
                ' This mirrors the excluded handler. For example, with 10 to invoice and 2
                ' excluded, typing 8 to invoice gives var = -2, and the excluded box shows 4.
                Dim var As Double = GetVariazione(Double.Parse(_txtBuoniDaFatturare.Text), False)
                If var > 0 Then
                    _txtBuoniEsclusi.Text = _qtaEsclusi - GetValueUnSign(var)
                ElseIf var < 0 Then
                    _txtBuoniEsclusi.Text = _qtaEsclusi + GetValueUnSign(var)
                Else
                    ShowQta()
                End If
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Controlla se tutte le textbox sono non negative, in caso negativo manda il messaggio
    ''' e mette il focus nella textbox negativa
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckIsNotNegative() As Boolean
        For Each Ctr As Control In Me.Controls
            If Ctr.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                ' Parsing relies on CheckIsEmpty and CheckIsNotNumeric having run first, as they
                ' do in _bnConferma_Click.
                If Double.Parse(Ctr.Text) < 0 Then
                    ' Messaggio nella textbox corrispondente
                    Select Case Ctr.Name
                        ' A negative to-invoice count is always rejected.
                        Case "_txtBuoniDaFatturare"
                            Msg.Info(_DG("00200505"), True, 0)
                            Call Clear(Ctr, False)
                            Return True
                        Case "_txtBuoniEsclusi"
                            ' A negative excluded count is accepted only when this setting is
                            ' "SI", compared without regard to case.
                            If Not Libreria_Impostazioni._VG_FATTURAZIONE_BUONI_PASTO_FREE.ToUpper = "SI" Then
                                Msg.Info(_DG("00200506"), True, 0)
                                Call Clear(Ctr, False)
                                Return True
                            End If
                    End Select
                End If
            End If
        Next
        Return False
    End Function

End Class
