' Runs a fixed-size Windows Forms dialog for operator types: a code field, a name field and a
' checked list of enabled permissions, with insert, delete, search and cancel buttons. The
' constructor sets up MDI parenting and rescaling, loads the captions through _DG, creates the
' DataSet and empties the permission list. The cancel button and the Closing handler both check
' CheckSomeTextIsNotEmpty before discarding input. GetProgIdForCode reads a progressive number
' from a stored procedure into _iCount, and CheckIsEmptyForDelete blocks deletion while the code
' field is empty.
Imports System.ComponentModel
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A024_TipologieOperatori
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

#Region "Dichiarazioni"
    ''' <summary>
    ''' Created in the constructor and disposed and cleared in the FormClosed handler.
    ''' </summary>
    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing

    Const NOMEFORM As String = "A024_TipologieOperatori"
    ''' <summary>
    ''' Prefixed to four-digit suffixes to build _DG lookup keys, for example "0067" &amp; "0001"
    ''' gives "00670001".
    ''' </summary>
    Const MSGPREFX As String = "0067"
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Both offsets are forced to 0 when no MDI container is given, and are added to the title
    ''' height and border width passed to the rescaler.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection
    Private _artTipologiaoperatore As Operatore._tipologiaOperatore
    ''' <summary>
    ''' Holds the last value read by GetProgIdForCode.
    ''' </summary>
    Private _iCount As Integer

#End Region

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._txtCodice = New System.Windows.Forms.TextBox()
        Me._bnNessuno = New System.Windows.Forms.Button()
        Me._bnTutti = New System.Windows.Forms.Button()
        Me._GbPermessiOperatori = New System.Windows.Forms.GroupBox()
        Me._ChkLstPermessiAbilitati = New System.Windows.Forms.CheckedListBox()
        Me._bnAnnulla = New System.Windows.Forms.Button()
        Me._bnRicerca = New System.Windows.Forms.Button()
        Me._bnElimina = New System.Windows.Forms.Button()
        Me._bnInserisce = New System.Windows.Forms.Button()
        Me._lblCodice = New System.Windows.Forms.Label()
        Me._txtDenominazione = New System.Windows.Forms.TextBox()
        Me._lblDenominazione = New System.Windows.Forms.Label()
        Me._GbPermessiOperatori.SuspendLayout()
        Me.SuspendLayout()
        '
        '_txtCodice
        '
        Me._txtCodice.Enabled = False
        Me._txtCodice.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtCodice.Location = New System.Drawing.Point(14, 26)
        Me._txtCodice.Name = "_txtCodice"
        Me._txtCodice.Size = New System.Drawing.Size(72, 20)
        Me._txtCodice.TabIndex = 14
        '
        '_bnNessuno
        '
        Me._bnNessuno.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnNessuno.ForeColor = System.Drawing.Color.White
        Me._bnNessuno.Location = New System.Drawing.Point(342, 99)
        Me._bnNessuno.Name = "_bnNessuno"
        Me._bnNessuno.Size = New System.Drawing.Size(72, 23)
        Me._bnNessuno.TabIndex = 18
        Me._bnNessuno.Text = "Nessuno"
        Me._bnNessuno.UseVisualStyleBackColor = False
        '
        '_bnTutti
        '
        Me._bnTutti.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnTutti.ForeColor = System.Drawing.Color.White
        Me._bnTutti.Location = New System.Drawing.Point(14, 99)
        Me._bnTutti.Name = "_bnTutti"
        Me._bnTutti.Size = New System.Drawing.Size(72, 23)
        Me._bnTutti.TabIndex = 17
        Me._bnTutti.Text = "Tutti"
        Me._bnTutti.UseVisualStyleBackColor = False
        '
        '_GbPermessiOperatori
        '
        Me._GbPermessiOperatori.Controls.Add(Me._ChkLstPermessiAbilitati)
        Me._GbPermessiOperatori.ForeColor = System.Drawing.Color.White
        Me._GbPermessiOperatori.Location = New System.Drawing.Point(16, 132)
        Me._GbPermessiOperatori.Name = "_GbPermessiOperatori"
        Me._GbPermessiOperatori.Size = New System.Drawing.Size(398, 273)
        Me._GbPermessiOperatori.TabIndex = 19
        Me._GbPermessiOperatori.TabStop = False
        Me._GbPermessiOperatori.Text = "Permessi Abilitati"
        '
        '_ChkLstPermessiAbilitati
        '
        Me._ChkLstPermessiAbilitati.ForeColor = System.Drawing.SystemColors.ControlText
        Me._ChkLstPermessiAbilitati.FormattingEnabled = True
        Me._ChkLstPermessiAbilitati.Location = New System.Drawing.Point(12, 18)
        Me._ChkLstPermessiAbilitati.Name = "_ChkLstPermessiAbilitati"
        Me._ChkLstPermessiAbilitati.Size = New System.Drawing.Size(374, 244)
        Me._ChkLstPermessiAbilitati.TabIndex = 8
        '
        '_bnAnnulla
        '
        Me._bnAnnulla.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnAnnulla.ForeColor = System.Drawing.Color.White
        Me._bnAnnulla.Location = New System.Drawing.Point(342, 425)
        Me._bnAnnulla.Name = "_bnAnnulla"
        Me._bnAnnulla.Size = New System.Drawing.Size(72, 32)
        Me._bnAnnulla.TabIndex = 23
        Me._bnAnnulla.Text = "Annulla"
        Me._bnAnnulla.UseVisualStyleBackColor = False
        '
        '_bnRicerca
        '
        Me._bnRicerca.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnRicerca.ForeColor = System.Drawing.Color.White
        Me._bnRicerca.Location = New System.Drawing.Point(170, 425)
        Me._bnRicerca.Name = "_bnRicerca"
        Me._bnRicerca.Size = New System.Drawing.Size(72, 32)
        Me._bnRicerca.TabIndex = 22
        Me._bnRicerca.Text = "Ricerca"
        Me._bnRicerca.UseVisualStyleBackColor = False
        '
        '_bnElimina
        '
        Me._bnElimina.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnElimina.ForeColor = System.Drawing.Color.White
        Me._bnElimina.Location = New System.Drawing.Point(92, 425)
        Me._bnElimina.Name = "_bnElimina"
        Me._bnElimina.Size = New System.Drawing.Size(72, 32)
        Me._bnElimina.TabIndex = 21
        Me._bnElimina.Text = "Elimina"
        Me._bnElimina.UseVisualStyleBackColor = False
        '
        '_bnInserisce
        '
        Me._bnInserisce.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me._bnInserisce.ForeColor = System.Drawing.Color.White
        Me._bnInserisce.Location = New System.Drawing.Point(14, 425)
        Me._bnInserisce.Name = "_bnInserisce"
        Me._bnInserisce.Size = New System.Drawing.Size(72, 32)
        Me._bnInserisce.TabIndex = 20
        Me._bnInserisce.Text = "Inserisce"
        Me._bnInserisce.UseVisualStyleBackColor = False
        '
        '_lblCodice
        '
        Me._lblCodice.ForeColor = System.Drawing.Color.White
        Me._lblCodice.Location = New System.Drawing.Point(12, 9)
        Me._lblCodice.Name = "_lblCodice"
        Me._lblCodice.Size = New System.Drawing.Size(100, 20)
        Me._lblCodice.TabIndex = 13
        Me._lblCodice.Text = "Codice"
        '
        '_txtDenominazione
        '
        Me._txtDenominazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me._txtDenominazione.Location = New System.Drawing.Point(14, 72)
        Me._txtDenominazione.MaxLength = 100
        Me._txtDenominazione.Name = "_txtDenominazione"
        Me._txtDenominazione.Size = New System.Drawing.Size(400, 20)
        Me._txtDenominazione.TabIndex = 16
        '
        '_lblDenominazione
        '
        Me._lblDenominazione.ForeColor = System.Drawing.Color.White
        Me._lblDenominazione.Location = New System.Drawing.Point(12, 51)
        Me._lblDenominazione.Name = "_lblDenominazione"
        Me._lblDenominazione.Size = New System.Drawing.Size(100, 20)
        Me._lblDenominazione.TabIndex = 15
        Me._lblDenominazione.Text = "Denominazione "
        '
        'A024_TipologieOperatori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(431, 464)
        Me.Controls.Add(Me._txtCodice)
        Me.Controls.Add(Me._bnNessuno)
        Me.Controls.Add(Me._bnTutti)
        Me.Controls.Add(Me._GbPermessiOperatori)
        Me.Controls.Add(Me._bnAnnulla)
        Me.Controls.Add(Me._bnRicerca)
        Me.Controls.Add(Me._bnElimina)
        Me.Controls.Add(Me._bnInserisce)
        Me.Controls.Add(Me._lblCodice)
        Me.Controls.Add(Me._txtDenominazione)
        Me.Controls.Add(Me._lblDenominazione)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "A024_TipologieOperatori"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me._GbPermessiOperatori.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents _txtCodice As System.Windows.Forms.TextBox
    Friend WithEvents _bnNessuno As System.Windows.Forms.Button
    Friend WithEvents _bnTutti As System.Windows.Forms.Button
    Friend WithEvents _GbPermessiOperatori As System.Windows.Forms.GroupBox
    Friend WithEvents _ChkLstPermessiAbilitati As System.Windows.Forms.CheckedListBox
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _bnRicerca As System.Windows.Forms.Button
    Friend WithEvents _bnElimina As System.Windows.Forms.Button
    Friend WithEvents _bnInserisce As System.Windows.Forms.Button
    Friend WithEvents _lblCodice As System.Windows.Forms.Label
    Friend WithEvents _txtDenominazione As System.Windows.Forms.TextBox
    Friend WithEvents _lblDenominazione As System.Windows.Forms.Label


#Region "Subs / Functions"
    ''' <summary>
    ''' Every exception raised during setup is reported through Err and not rethrown, so the form is
    ''' still created.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, _
                   ByVal contenitoreMDI As Form, _
                   ByVal offsetMDIX As Decimal, _
                   ByVal offsetMDIY As Decimal)
        Try
            'This call is required by the designer.
            InitializeComponent()
            'Add any initialization after the InitializeComponent() call.

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI

            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 437
                .Height = 488
                ' Rebuilds the font at 8.25 points and keeps the current family and style.
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)

                .Location = New System.Drawing.Point(0, 0)

                ' With a container the form becomes an MDI child, and without one only the global
                ' scaling values reach the rescaler.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With


            ' Uses 1024x768 as the design resolution and 437x488 as the base size, which match the
            ' Width and Height set just above.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 437, 488)


            CaricaImmagini()
            ' Runs after InitializeComponent, so these captions replace the ones the designer set.
            CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Debug Then

            End If

            _ds = New DataSet

            ' Starts the permission list in its reset state, the same call the cancel button uses.
            AzzeraListaPermessi()
        Catch ex As Exception
            Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " & _DG(MSGPREFX & "0001")
                ._lblCodice.Text = _DG(MSGPREFX & "0002")
                ._lblDenominazione.Text = _DG(MSGPREFX & "0003")

                ._bnTutti.Text = _DG(MSGPREFX & "0004")
                ._bnNessuno.Text = _DG(MSGPREFX & "0005")
                ._GbPermessiOperatori.Text = _DG(MSGPREFX & "0006")

                ._bnInserisce.Text = _DG(MSGPREFX & "0007")
                ._bnElimina.Text = _DG(MSGPREFX & "0008")
                ._bnRicerca.Text = _DG(MSGPREFX & "0009")
                ._bnAnnulla.Text = _DG(MSGPREFX & "0010")

            End With

        Catch ex As Exception
            Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when the insert button shows the text for key "00670513" and some
    ''' input holds text, and a negative answer sets e.Cancel to stop the close.
    ''' </summary>
    Private Sub TipologieOperatori_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            If _bnInserisce.Text = _DG("00670513") And CheckSomeTextIsNotEmpty() Then
                If Not Question(_DG("88880516") + ControlChars.NewLine + _DG("88880517"), True, 0) Then
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' When Clean_GC returns False, the exception thrown here is caught below and reported like any
    ''' other error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

#Region "Buttons e TextBox"

    ''' <summary>
    ''' When any input holds text, a confirmed answer clears every input, resets the permissions and
    ''' restores both button captions. With all inputs empty the form closes, and the Closing
    ''' handler runs its own check.
    ''' </summary>
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            If CheckSomeTextIsNotEmpty() Then
                If Question(_DG("88880514") + ControlChars.NewLine + _DG("88880515"), True, 0) Then
                    Clear(_txtDenominazione)
                    AzzeraListaPermessi()
                    _bnInserisce.Text = _DG("00670507")
                    _bnAnnulla.Text = _DG("00670508")
                End If
            Else
                Me.Close()
            End If
        Catch ex As Exception
            Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' When clean is True, ClearInput(Me) empties the form's inputs, then focus moves to
    ''' startObject, which is called late-bound because it is typed Object.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then
            ClearInput(Me)
        End If
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Returns True at the first TextBox or ComboBox with text. Group boxes are searched one level
    ''' down, while any other top-level control makes the loop scan all top-level controls again.
    ''' Type names are compared exactly, so subclasses do not match. The disabled _txtCodice also
    ''' counts. If Denominazione holds "abc", the first non-group control starts a rescan that finds
    ''' it and returns True. After an exception the function falls through and returns the default
    ''' False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each ctrl As Control In Me.Controls
                If ctrl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each childCtrl As Control In ctrl.Controls
                        If (childCtrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or childCtrl.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) AndAlso childCtrl.Text <> "" Then
                            Return True
                        End If
                    Next
                Else
                    For Each formCtrl As Control In Me.Controls
                        If (formCtrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or formCtrl.GetType.ToString.Equals("System.Windows.Forms.ComboBox")) AndAlso formCtrl.Text <> "" Then
                            Return True
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Function

#End Region


#Region "Db Subs"


    ''' <summary>
    ''' The connection must already be open for ExecuteNonQuery. Any failure is rethrown to the
    ''' caller.
    ''' </summary>
    Private Function GetProgIdForCode(ByVal pConn As SqlConnection) As String

        Dim _command As SqlCommand = pConn.CreateCommand
        Dim _paramProgId As SqlParameter = New SqlParameter


        Try
            With _command
                .CommandText = "SP_SELECT_PROGID_TIPOLOGIEOPERATORI"
                .CommandType = CommandType.StoredProcedure

                ' The object returned by AddParameter is the one read after execution, so it
                ' replaces the SqlParameter created above.
                _paramProgId = AddParameter(_command, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 4)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            ' The error goes to the caller, which shows it and attempts no insert.
            Throw
        End Try

        ' The output value is available only after ExecuteNonQuery. It is stored in _iCount and
        ' also returned as text.
        _iCount = _paramProgId.Value

        Return _paramProgId.Value.ToString

    End Function

    ''' <summary>
    ''' Returns True after showing a message and moving focus to the name field without clearing it
    ''' (clean is False). When a code is present, or an exception is reported, it ends without
    ''' Return and yields the default False.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            If _txtCodice.Text.Equals("") Then
                Info(_DG("00670501") + ControlChars.NewLine + _DG("00670502"), True, 0)
                Clear(_txtDenominazione, False)

                Return True
            End If
        Catch ex As Exception
            Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Function

#End Region
End Class
