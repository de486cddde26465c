' Holds the form's input checks, the re-wiring of TextChanged handlers on the price, discount and
' surcharge boxes, a stored-procedure read of a progressive id, and the setters that load an
' article or a package record into the controls. Each Check function walks the form's controls and
' stops at the first offending box. There it shows a localized message, moves focus to that box
' through Clear without wiping anything, and returns True so the caller can stop; False means
' nothing was found. Apart from GetProgIdForCode, Clear and Barre, every routine catches its own
' exceptions and reports them through Msg.Err with GestioneErrori.TraceErr, so a failing function
' returns its type's default value. State is shared through form fields: _iCount receives the id,
' _artSingolo and the two old prices come from Articolo, and the caption Confezione writes on
' _bnInserisce decides whether a later Articolo call copies the supplier.
Imports System.Data.SqlClient
Imports System.Text

Partial Public Class A027_Confezioni
    Inherits System.Windows.Forms.Form


#Region "PRIVATE"


#Region "AddEventTextBoxExcept"
    ''' <summary>
    ''' Subscribes the TextChanged events of the discount, surcharge and price boxes to their
    ''' handlers. With no sender, all eleven boxes are wired, including _txtQtaInConfezione to its
    ''' own handler. With a TextBox sender, every box except the sender and _txtQtaInConfezione is
    ''' wired. AddHandler never checks for an existing subscription, so wiring a box whose handler
    ''' is still attached makes that handler run twice per change; each call here needs a matching
    ''' removal beforehand to keep a single subscription per box.
    ''' </summary>
    Private Sub AddEventTextBoxExcept(Optional ByVal sender As Object = Nothing)

        Try
            ' A Nothing sender is the full-wiring case; every other call targets a specific box.
            If IsNothing(sender) Then

                AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                AddHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                AddHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                AddHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                AddHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                AddHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                AddHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                AddHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                ' Only this branch wires _txtQtaInConfezione; none of the sender cases below
                ' touches it.
                AddHandler _txtQtaInConfezione.TextChanged, AddressOf _txtQtaInConfezione_TextChanged
                ' Leaving here matters: reading Name from the Nothing sender below would throw.
                Exit Sub
            End If

            ' CType throws InvalidCastException for a sender that is not a TextBox; the Catch then
            ' reports it and no handler is wired.
            Dim _name As String = CType(sender, System.Windows.Forms.TextBox).Name
            ' Each named case wires the other nine of the ten price, discount and surcharge boxes
            ' and leaves out the sender. For example, a change raised by _txtMaggVendita re-wires
            ' every box except _txtMaggVendita.
            Select Case _name
                Case "_txtScontoAcquisto"

                    AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                    AddHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                Case "_txtAliqScontoAcquisto"
                    AddHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                    AddHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                Case "_txtMaggAcquisto"
                    AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                    AddHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                Case "_txtAliqMaggAcquisto"
                    AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                    AddHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                Case "_txtScontoVendita"
                    AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                    AddHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                Case "_txtAliqScontoVendita"
                    AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                    AddHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                Case "_txtMaggVendita"
                    AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                    AddHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                Case "_txtAliqMaggVendita"
                    AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                    AddHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                Case "_txtPrezzoAcquisto"
                    AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                    AddHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                Case "_txtPrezzoVendita"
                    AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                    AddHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                ' Reached by any other TextBox, _txtQtaInConfezione included: all ten boxes are
                ' wired, so any of them still subscribed gets a second subscription.
                Case Else
                    AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
                    AddHandler _txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

                    AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
                    AddHandler _txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
                    AddHandler _txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            End Select

        Catch ex As Exception
            ' Errors are only reported; handlers wired before the failure stay attached.
            Call Msg.Err(GestioneErrori.TraceErr(ex, _
                                               _VG_errRoot, _
                                               , _
                                               , _VG_errMode), True)
        End Try

    End Sub
#End Region

#Region "CleanControl"
    ''' <summary>
    ''' Optionally wipes the form's inputs, then moves focus to startObject. Focus is called
    ''' late-bound on an Object, so startObject must expose a Focus method at run time. The check
    ''' functions pass clean = False so the user's entries survive and only the cursor moves to the
    ''' offending box.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then OLD_FUNCTION.ClearInput(Me)
        startObject.Focus()
    End Sub
#End Region

#Region "CheckForSave"
    ''' <summary>
    ''' Returns True as soon as any examined box holds something: a non-empty _txtCodiceABarre, or
    ''' numeric text other than exactly "0" in any box except _txtConfezione. Example: "0" counts as
    ''' nothing, but "00" or "5" gives True, and empty text is not numeric so it is ignored. Only
    ''' TextBox and ComboBox controls are examined, either directly on the form or directly inside a
    ''' GroupBox.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each ctrl As Control In Me.Controls
                ' Type names are compared as exact strings, so subclasses of these controls never
                ' match and group boxes nested inside a group box are not entered.
                If ctrl.GetType().ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each clr As Control In ctrl.Controls
                        If clr.GetType().ToString.Equals("System.Windows.Forms.TextBox") Or _
                           clr.GetType().ToString.Equals("System.Windows.Forms.ComboBox") Then

                            ' The barcode counts even when it is not numeric; an empty barcode
                            ' falls to the numeric test, which ignores it.
                            If clr.Name.Equals("_txtCodiceABarre") And Not clr.Text.Equals("") Then
                                Return True
                            Else
                                If Not clr.Text.Equals("0") Then
                                    ' _txtConfezione is skipped even when its text is numeric.
                                    If IsNumeric(clr.Text) And Not clr.Name.Equals("_txtConfezione") Then
                                        Return True
                                    End If
                                End If
                            End If
                        End If
                    Next
                Else
                    ' For every top-level control that is not a GroupBox, the whole top-level
                    ' collection is scanned, so the result does not depend on which control
                    ' triggered the scan.
                    For Each clr As Control In Me.Controls
                        If clr.GetType().ToString.Equals("System.Windows.Forms.TextBox") Or _
                        clr.GetType().ToString.Equals("System.Windows.Forms.ComboBox") Then

                            If clr.Name.Equals("_txtCodiceABarre") And Not clr.Text.Equals("") Then
                                Return True
                            Else
                                If Not clr.Text.Equals("0") Then
                                    If IsNumeric(clr.Text) And Not clr.Name.Equals("_txtConfezione") Then
                                        Return True
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            ' No examined box qualified.
            Return False
        Catch ex As Exception
            ' After a reported error the function ends without Return and yields False.
            Call Msg.Err(GestioneErrori.TraceErr(ex, _
                                     _VG_errRoot, _
                                     , _
                                     , _VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Gives callers the barcode TextBox itself rather than its text, so they can read or change it
    ''' directly.
    ''' </summary>
    Public ReadOnly Property Barre() As TextBox
        Get
            Return _txtCodiceABarre
        End Get
    End Property

    ''' <summary>
    ''' Returns True when no package row is selected, that is when _codeConfezione is empty. It
    ''' shows the two-part localized error and puts focus on _txtQtaInConfezione without clearing.
    ''' With a code present, or after an exception, the function falls through and returns False. A
    ''' Nothing _codeConfezione makes Equals throw, which lands in the Catch and also returns False.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean

        Try

            If Me._codeConfezione.Equals("") Then
                'Non è stata selezionata nessuna riga...
                Msg.Err(Localizzazione._DG("00170502") & vbNewLine & _
                        Localizzazione._DG("00170503"))
                Me.Clear(_txtQtaInConfezione, False)

                Return True
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _
                                               _VG_errRoot, _
                                               , _
                                               , _VG_errMode), True)

        End Try

    End Function

    ''' <summary>
    ''' Required-field check over the form's top-level TextBox and ComboBox controls only; boxes
    ''' inside group boxes are never visited. The first empty box among seven named ones, in
    ''' Me.Controls order, gets its own localized message and the focus, and True is returned. Empty
    ''' boxes with other names pass, and text made only of spaces is not "" and passes too.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean

        Try
            For Each ctrl As Control In Me.Controls
                If ctrl.GetType().ToString.Equals("System.Windows.Forms.TextBox") Or _
                   ctrl.GetType().ToString.Equals("System.Windows.Forms.ComboBox") Then

                    If ctrl.Text = "" Then

                        Select Case ctrl.Name

                            Case "_txtConfezione"

                                Msg.Info(Localizzazione._DG("00170505"))
                                Me.Clear(ctrl, False)
                                Return True

                            Case "_txtCodConfFornitore"

                                Msg.Info(Localizzazione._DG("00170507"))
                                Me.Clear(ctrl, False)
                                Return True

                            Case "_txtQtaInConfezione"

                                Msg.Info(Localizzazione._DG("00170509"))
                                Me.Clear(ctrl, False)
                                Return True

                            Case "_txtGiacenza"

                                Msg.Info(Localizzazione._DG("00170511"))
                                Me.Clear(ctrl, False)
                                Return True

                            Case "_txtCodiceABarre"

                                Msg.Info(Localizzazione._DG("00170513"))
                                Me.Clear(ctrl, False)
                                Return True

                            Case "_txtPrezzoAcquisto"

                                Msg.Info(Localizzazione._DG("00170515"))
                                Me.Clear(ctrl, False)
                                Return True

                            Case "_txtPrezzoVendita"

                                Msg.Info(Localizzazione._DG("00170517"))
                                Me.Clear(ctrl, False)
                                Return True

                        End Select

                    End If

                End If
            Next
            ' Every named top-level box has some text.
            Return False
        Catch ex As Exception
            ' An exception ends the function without Return, so it yields False, the same as
            ' passing.
            Call Msg.Err(GestioneErrori.TraceErr(ex, _
                                     _VG_errRoot, _
                                     , _
                                     , _VG_errMode), True)

        End Try

    End Function

#End Region

#Region "Insert/Update/Cancel"
    Private Sub GetProgIdForCode(ByVal cConn As SqlConnection, ByVal trans As SqlTransaction)
        Dim cmd As SqlCommand = cConn.CreateCommand
        Dim _progId As New SqlParameter

        With cmd
            .CommandText = "SP_SELECT_PROGID_CONFEZIONITEMPORANEE"
            .CommandType = CommandType.StoredProcedure
            ' trans must belong to cConn; SqlCommand refuses to execute on a connection with a
            ' pending local transaction unless that transaction is assigned.
            .Transaction = trans
            _progId = OLD_FUNCTION.AddParameter(cmd, "@progid", Data.ParameterDirection.Output, 0, SqlDbType.Int)
            .ExecuteNonQuery()
        End With
        ' The output value is filled only after ExecuteNonQuery. If the procedure leaves it as
        ' DBNull, CType throws InvalidCastException to the caller.
        _iCount = CType(_progId.Value, Integer)
    End Sub
#End Region

#Region "Check0"
    ''' <summary>
    ''' Numeric check limited to TextBox and ComboBox controls placed directly inside a GroupBox;
    ''' top-level boxes are not examined. The first of the four named boxes whose text IsNumeric
    ''' rejects, empty text included, gets a localized message and the focus, and True is returned.
    ''' Non-numeric text in other boxes is ignored.
    ''' </summary>
    Private Function CheckIsNotNumeric() As Boolean

        Try
            For Each ctrl As Control In Me.Controls
                If ctrl.GetType().ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each clr As Control In ctrl.Controls
                        If clr.GetType().ToString.Equals("System.Windows.Forms.TextBox") Or _
                           clr.GetType().ToString.Equals("System.Windows.Forms.ComboBox") Then

                            If Not IsNumeric(clr.Text) Then

                                Select Case clr.Name

                                    Case "_txtQtaInConfezione"

                                        Msg.Info(Localizzazione._DG("00170519"))
                                        Me.Clear(clr, False)
                                        Return True

                                    Case "_txtGiacenza"

                                        Msg.Info(Localizzazione._DG("00170521"))
                                        Me.Clear(clr, False)
                                        Return True

                                    Case "_txtPrezzoAcquisto"

                                        Msg.Info(Localizzazione._DG("00170523"))
                                        Me.Clear(clr, False)
                                        Return True

                                    Case "_txtPrezzoVendita"

                                        Msg.Info(Localizzazione._DG("00170525"))
                                        Me.Clear(clr, False)
                                        Return True

                                End Select

                            End If

                        End If

                    Next
                End If

            Next
            ' All four named boxes found in group boxes hold numeric text.
            Return False

        Catch ex As Exception
            ' An exception yields False, the same as all boxes being numeric.
            Call Msg.Err(GestioneErrori.TraceErr(ex, _
                                               _VG_errRoot, _
                                               , _
                                               , _VG_errMode), True)

        End Try
    End Function
#End Region

#Region "Properties"

    ''' <summary>
    ''' Stores the article chosen for the form and keeps its sale and purchase prices as Doubles in
    ''' _prezzoOldVendita and _prezzoOldAcquisto.
    ''' </summary>
    Private WriteOnly Property Articolo() As _Strutture.ArticoloInFormConfezione
        Set(ByVal value As _Strutture.ArticoloInFormConfezione)
            Try
                Me._artSingolo = value
                ' Double.Parse follows the current culture and throws on empty or malformed text.
                ' _artSingolo is already set by then, but a failure on the sale price leaves both
                ' old prices and the supplier box untouched.
                Me._prezzoOldVendita = Double.Parse(_artSingolo.PrezzoVendita)
                Me._prezzoOldAcquisto = Double.Parse(_artSingolo.PrezzoAcquisto)

                ' The supplier is copied only while _bnInserisce shows the caption for key
                ' 00170527. The Confezione setter replaces that caption with the one for 00170528,
                ' so once a package is loaded the supplier box keeps the package's value, unless
                ' the two localized texts are the same.
                If _bnInserisce.Text = Localizzazione._DG("00170527") Then
                    Me._txtFornitore.Text = _artSingolo.Fornitore
                End If

            Catch ex As Exception
                Call Msg.Err(GestioneErrori.TraceErr(ex, _
                                               _VG_errRoot, _
                                               , _
                                               , _VG_errMode), True)
            End Try

        End Set
    End Property

    ''' <summary>
    ''' Loads a package record into the form and switches _bnInserisce and _bnAnnulla to the
    ''' captions for keys 00170528 and 00170529. Fields are written in order, so an exception stops
    ''' the rest and the captions keep their previous text.
    ''' </summary>
    Public WriteOnly Property Confezione() As _Strutture.Confezione
        Set(ByVal value As _Strutture.Confezione)
            Try
                Me._confezione = value
                ' VB's Trim function returns an empty string for Nothing. The .Trim() method used
                ' on the following fields throws NullReferenceException on Nothing instead, ending
                ' the setter in the Catch.
                OLD_FUNCTION.WriteTextValue(Me._txtCodConfFornitore, Trim(value.CodiceConfezioneFornitore))
                OLD_FUNCTION.WriteTextValue(Me._txtCodiceABarre, value.CodiceBarre.Trim())

                ' CType applies VB conversion rules to isdefault; a value that cannot become
                ' Boolean throws here.
                Me._chkConfDefault.Checked = CType(value.isdefault, Boolean)

                OLD_FUNCTION.WriteTextValue(Me._txtGiacenza, value.QuantitaConfezioni.Trim())
                OLD_FUNCTION.WriteTextValue(Me._txtQtaInConfezione, value.Quantita.Trim())
                OLD_FUNCTION.WriteTextValue(Me._txtFornitore, value.fornitore.Trim())

                Me._bnInserisce.Text = Localizzazione._DG("00170528")
                Me._bnAnnulla.Text = Localizzazione._DG("00170529")

            Catch ex As Exception
                Call Msg.Err(GestioneErrori.TraceErr(ex, _
                                                              _VG_errRoot, _
                                                              , _
                                                              , _VG_errMode), True)

            End Try
        End Set
    End Property


    ''' <summary>
    ''' Builds the supplier package code from three parts: the trimmed, upper-cased article code,
    ''' then the trimmed quantity from _txtQtaInConfezione ("0" when empty), then CONF. Example: "
    ''' ab12 " with quantity "6" gives "AB126CONF", and with an empty quantity gives "AB120CONF".
    ''' The quantity part is not upper-cased.
    ''' </summary>
    Private Function CreateCodConfFornitore(ByVal codArtFornitore As String)

        Dim _codeConfFornitore As New StringBuilder("")
        Try

            ' String plus the Object returned by IIf concatenates at run time, so numeric-looking
            ' parts still join as text: "12" and "6" give "126", not 18.
            _codeConfFornitore.Append(codArtFornitore.Trim.ToUpper + _
                                      IIf(_txtQtaInConfezione.Text.Trim = String.Empty, "0", _txtQtaInConfezione.Text.Trim) + _
                                      "CONF")
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _
                                                          _VG_errRoot, _
                                                          , _
                                                          , _VG_errMode), True)
        End Try

        ' With no As clause the function returns Object, and the value is the StringBuilder
        ' itself, not a String. A Nothing codArtFornitore throws on Trim, is reported, and an
        ' empty builder is returned.
        Return _codeConfFornitore
    End Function
#End Region

#Region "Form Event"

    ''' <summary>
    ''' Opens the generalized search as a modal dialog owned by this form, which is also passed as
    ''' its first constructor argument, together with ARTICOLI and the Articolo and ArticoloForm
    ''' enumeration values. ShowDialog blocks until the dialog closes.
    ''' </summary>
    Private Sub _bnRicerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnRicerca.Click
        Try
            Dim _ricerca As New Z010_RicercaGeneralizzata(Me, Nothing, 0D, 0D, "ARTICOLI", _
                                                          _Enumerazioni.ValueCallerToReturned.Articolo, _
                                                          _Enumerazioni.ModalityQuery.ArticoloForm, "")
            _ricerca.ShowDialog(Me)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _
                                               _VG_errRoot, _
                                               , _
                                               , _VG_errMode), True)
        End Try
    End Sub

#End Region

#End Region

#Region "PROTECTED"


#End Region

End Class
