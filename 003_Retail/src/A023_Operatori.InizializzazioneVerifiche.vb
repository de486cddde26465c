' Sets up and checks the operator entry form. The constructor sizes the form, attaches it to an
' MDI container when one is given and creates a rescaling helper. The close and cancel handlers
' use CheckSomeTextIsNotEmpty to decide whether to ask before discarding typed input. The
' validation helpers show a message, move focus to the failing field through Clear, and return
' True when the check fails. GetProgIdForCode reads a progressive id through the caller's
' connection and transaction, and most errors are reported through Msg.Err.
Imports System.Data.SqlClient
Imports System.ComponentModel

Partial Public Class A023_Operatori
    Inherits System.Windows.Forms.Form

#Region " Form Inizializzazione"

  Private _sequenza As Integer = 0
  Private _modalitaSecondaria As Boolean = False
  Private _modalitaSecondaria_all As Boolean = False
  Private _filtro As Integer = 0

#End Region

#Region " Form Costruzione "

  Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
    MyBase.New()
    Try
      ' Questa chiamata è richiesta da Progettazione Windows Form.
      InitializeComponent()

      ' Inizializzo il chiamante del mio form e il contenitore padre
      _chiamante = chiamante
      _contenitoreMDI = contenitoreMDI

      ' RIDIMENSIONAMENTO AUTOMATICO DEL FORM

      ' Inizializzo le coordinate d'offset se il form NON è figlio di un contenitore MDI
      _offsetMDIX = offsetMDIX
      _offsetMDIY = offsetMDIY

      With Me

        .Width = 592
        .Height = 640

        Dim fontdim As Decimal = 8.25D
        .Font = New Font(.Font.FontFamily, fontdim, .Font.Style)

        .Location = New Point(0, 0)

        ' With a container the form becomes its MDI child and keeps the given offsets. Without one
        ' the offsets are forced to 0, so the rescaler below adds nothing to the global title and
        ' border sizes.
        If Not IsNothing(._contenitoreMDI) Then
          .MdiParent = ._contenitoreMDI
        Else
          ._offsetMDIX = 0
          ._offsetMDIY = 0
        End If
      End With

      ' The rescaler receives 1024 and 768, the title height and border width plus the offsets,
      ' and the design size 592 by 640 that was set just above. For example, with _offsetMDIY at 0
      ' the title height passed is just _VG_SCALING_titoloHeightFTW.
      _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 592, 640)

      ' Carico le immagini dei controlli
      Me.CaricaImmagini()
      ' Carico le traduzioni dei controlli
      Me.CaricaTesti()

      If _VG_errMode = 144 Then
      Else

      End If

      _ds = New DataSet()

      ' Disabilita
      _chkAbilitaConsumi_CheckedChanged(_chkAbilitaConsumi, Nothing)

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
    Try
    Catch ex As Exception
      Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try
  End Sub

#End Region

#Region " Form Eventi "

  ''' <summary>
  ''' Closing is cancelled only when the insert button shows the 00440521 text, some field holds
  ''' text, and the user declines the question. In that case FormClosed is not raised.
  ''' </summary>
  Private Sub Operatori_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
    Try
      ' Se è presente almeno un elemento nel DB e ci sono testi inseriti,
      ' chiedo all'utente se vuole chiudere la maschera perdendo le modifiche
      If _bnInserisce.Text = _DG("00440521") And CheckSomeTextIsNotEmpty() = True Then
        If Not Msg.Question(_DG("88880516") + vbCrLf + _DG("88880517"), True, 0) Then e.Cancel = True
      End If
    Catch ex As Exception
      Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try
  End Sub

  ''' <summary>
  ''' Clean_GC returning False is turned into an exception, so that it is reported through the same
  ''' Msg.Err path.
  ''' </summary>
  Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

    Try
      _CLSrescaleForm.Dispose()
      _CLSrescaleForm = Nothing

      If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")
    Catch ex As Exception
      Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try
  End Sub

  ''' <summary>
  ''' When the user confirms, the inputs, the compensation list and both button captions are reset,
  ''' and the form stays open. When nothing is typed, the form closes, and Closing then finds no
  ''' text and asks nothing.
  ''' </summary>
  Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
    Try
      If CheckSomeTextIsNotEmpty() = True Then
        If Msg.Question(_DG("88880514") + vbCrLf + _DG("88880515"), True, 0) Then
          Clear(_txtCodOperatore)
          ' Svuoto la lista dei compensi aggiunti
          Ripulisci(Me)
          _lstCompensi.Items.Clear()
          _bnInserisce.Text = _DG("00440519")
          _bnAnnulla.Text = _DG("00440520")
        End If
      Else
        Me.Close()
      End If
    Catch ex As Exception
      Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try
  End Sub

#End Region


#Region " Funzioni Gestione Operatori "

  ''' <summary>
  ''' Validators pass clean as False, so the user's text is kept and only the focus moves. Focus is
  ''' called late-bound on an Object, so any control can be passed.
  ''' </summary>
  Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
    If clean Then ClearInput(Me)
    startObject.Focus()
  End Sub

  Private Function CheckSomeTextIsNotEmpty() As Boolean
    Try
      ' Controls are matched by their exact type name, so subclasses of TextBox or ComboBox are
      ' not counted. A GroupBox child is scanned for its own fields. Any other child triggers a
      ' scan of the form's top-level controls. On an exception the function returns its default,
      ' False.
      For Each ctrl As Control In _tabOperatori.Controls
        If ctrl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
          For Each ctrl1 As Control In ctrl.Controls
            If ctrl1.GetType.ToString.Equals("System.Windows.Forms.TextBox") _
            Or ctrl1.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
              If ctrl1.Text <> "" Then Return True
            End If
          Next
        Else
          For Each ctrl1 As Control In Me.Controls
            If ctrl1.GetType.ToString.Equals("System.Windows.Forms.TextBox") _
            Or ctrl1.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
              If ctrl1.Text <> "" Then Return True
            End If
          Next
        End If
      Next
      Return False
    Catch ex As Exception
      Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try
  End Function

  Private Function GetProgIdForCode(ByVal pConn As SqlConnection, ByVal trans As SqlTransaction) As String
    Dim Cmd As SqlCommand = pConn.CreateCommand()
    Dim prm As New SqlParameter
    Try
      With Cmd
        .Transaction = trans
        .CommandText = "SP_SELECT_PROGID_OPERATORI"
        .CommandType = CommandType.StoredProcedure
        prm = AddParameter(Cmd, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
        .ExecuteNonQuery()
      End With
      _iCount = prm.Value
      Return prm.Value.ToString
    Catch ex As Exception
      ' The error goes to the caller, which rolls its transaction back and shows it.
      Throw
    End Try
  End Function

  ''' <summary>
  ''' It returns True only when the user field is empty, and then focus moves there without
  ''' clearing. Otherwise it falls through to the default False.
  ''' </summary>
  Private Function CheckIsEmptyForDelete() As Boolean
    Try
      If _txtUtente.Text.Equals("") Then
        Msg.Info(_DG("00440501") + vbCrLf + _DG("00440502"), True, 0)
        Clear(_txtUtente, False)
        Return True
      End If
    Catch ex As Exception
      Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try
  End Function

  ''' <summary>
  ''' Fields are checked in a fixed order and the check stops at the first empty one. For example,
  ''' with Denominazione filled and Utente empty, the 00440506 message is shown, focus moves to
  ''' _txtUtente, and Comune is never checked.
  ''' </summary>
  Private Function CheckIsEmpty() As Boolean
    Try
      ' Denominazione
      If _txtDenominazione.Text = "" Then
        Msg.Info(_DG("00440504"), True, 0)
        Clear(_txtDenominazione, False)
        Return True
      End If

      ' Utente
      If _txtUtente.Text = "" Then
        Msg.Info(_DG("00440506"), True, 0)
        Clear(_txtUtente, False)
        Return True
      End If

      ' Comune
      If _cmbComune.Text = "" Then
        Msg.Info(_DG("00440508"), True, 0)
        Clear(_cmbComune, False)
        Return True
      End If

      ' Tipologia Operatore
      If _cmbTipologiaOperatore.Text = "" Then
        Msg.Info(_DG("00440510"), True, 0)
        Clear(_cmbTipologiaOperatore, False)
        Return True
      End If

      Return False

    Catch ex As Exception
      Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try
  End Function

  ''' <summary>
  ''' The comparison is exact and case-sensitive, and two empty boxes match. On a mismatch both
  ''' boxes are emptied, focus returns to _txtPwd, and False is returned.
  ''' </summary>
  Private Function CheckPassword() As Boolean
    Dim Ok As Boolean = False
    Try
      If _txtPwd.Text.Equals(_txtConfermaPwd.Text) Then
        Ok = True
        Return Ok
      Else
        _txtPwd.ResetText()
        _txtConfermaPwd.ResetText()
        Msg.Err(_DG("88880508"), True, 0)
        Clear(_txtPwd, False)
      End If
    Catch ex As Exception
      Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try
    Return Ok
  End Function

#End Region

End Class
