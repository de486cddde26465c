' Provides a form for creating, updating and deleting bank branch records, each keyed by a
' ten-character code built from a five-character ABI and a five-character CAB. Filling the ABI
' label enables the CAB box. A complete CAB looks up the branch ID, loads its details and switches
' the save button between insert and update. The search dialog fills the ABI and bank name, or the
' whole key, depending on _ricercaMODE. After every save, delete or close-click, the ABI is
' cleared and its handler is called directly, so the form resets back down through the CAB and
' detail fields.
Imports System.ComponentModel
Public Class A060_Banche


  ''' <summary>
  ''' Stores the caller, the MDI container and the offsets, then sizes the form from WForm and
  ''' HForm. The same constants are also passed to the rescale helper, so both must agree.
  ''' </summary>
  Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
    Try

      'La chiamata è richiesta dalla finestra di progettazione.
      InitializeComponent()

      _chiamante = chiamante
      _contenitoreMDI = contenitoreMDI
      _offsetMDIX = offsetMDIX
      _offsetMDIY = offsetMDIY

      With Me
        .Width = WForm
        .Height = HForm

        .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)

        ' Inside an MDI container the form sits at the top-left corner. Without a container it
        ' opens at a fixed screen point.
        If Not IsNothing(_contenitoreMDI) Then
          .Location = New Point(0, 0)
        Else
          .Location = New Point(112, 179)
        End If

        ' Make Me an MDI child
        If Not (IsNothing(._contenitoreMDI)) Then
          .MdiParent = ._contenitoreMDI
        Else
          ' Without a container the offsets are zeroed here, because they are added to the title
          ' and border values passed to RidimensionamentoForm just below.
          ._offsetMDIX = 0D
          ._offsetMDIY = 0D
        End If
      End With



      ''''''''''''''''''''''''''''''''''''''
      'usare solo qda questo runtime
      Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024D, 768D, _
                                                     Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _
                                                     Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _
                                                     Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                     Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                     Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                     Me.WForm, Me.HForm)
      ''''''''''''''''''''''''''''''''''''''

      'Carico immagini
      Call Me.CaricaImmagini()

      'Carico testi
      Call Me.CaricaTesti()

      '''''''''''''''''''''''''''''''''''''''''
      'Gestione Errore Modalita DEBUG
      If (Libreria_Impostazioni._VG_errMode = enErrorMode.eM_Debug) Then

      End If
      ''''''''''''''''''''''''''''''''''''''''' 

      _lblABI.Text = ""
      ' The handler is called directly, not left to the event, so that the disabled starting state
      ' is applied even when the text was already empty and TextChanged does not fire.
      _lblABI_TextChanged(Nothing, Nothing)

      ' Forces the CAB handler's empty branch: the detail fields are cleared and disabled, the ID
      ' becomes -1 and both action buttons are disabled.
      _txtCAB.Text = ""
      _txtCAB_TextChanged(Nothing, Nothing)

    Catch ex As Exception
      Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
    End Try
  End Sub


  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 
  'Parametri Form
  Private Const NOMEFORM As String = "A060_Banche" 'Nome	
  Private Const MSGPREFX As String = "????" 'Doppio Control Break
  'Dimensioni Form
  Private Const WForm As Integer = 800
  Private Const HForm As Integer = 410
  ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' 

  Private _CLSrescaleForm As RidimensionamentoForm = Nothing

  '''''''''''''''''''''''''''''''''''''''''
  'OBJ Custom Form
  Private _contenitoreMDI As Form = Nothing 'Contenitore Form
  Private _chiamante As Form = Nothing 'Form chiamante
  Private _offsetMDIX As Decimal = 0D
  Private _offsetMDIY As Decimal = 0D

  '''''''''''''''''''''''''''''''''''''''''
  Private IDAgenziaCorrente As Integer = -1
  '''''''''''''''''''''''''''''''''''''''''


  Private _ricercaMODE As Integer = 0


#Region "Funzioni e Metodi di sistema"
  Private Sub CaricaImmagini()
    Try
      With Me
      End With
    Catch ex As Exception
      Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
    End Try
  End Sub
  Private Sub CaricaTesti()
    Try
      With Me
      End With
    Catch ex As Exception
      Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
    End Try
  End Sub
#End Region

#Region "Gestione - Supporto Button Click"

  ''' <summary>
  ''' Works in two steps: with an ABI present the click only resets the form, and a further click
  ''' with an empty ABI closes it.
  ''' </summary>
  Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
    Try

      If (_lblABI.Text.Trim().Length = 0) Then

        'Chiudo Maschera
        'La chiusura form setta a VB.Nothing anche le var puntatori agli oggetti in essa contenuti      
        Me.Close()

      Else

        _lblABI.Text = ""
        ' Clearing the ABI cascades: its handler empties the bank name and the CAB, and the CAB's
        ' own handler then clears the details and the buttons.
        _lblABI_TextChanged(Nothing, Nothing)

      End If

    Catch ex As Exception
      Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
    End Try
  End Sub

#End Region

#Region "Event control"

  Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
    Try

    Catch ex As Exception
      Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
    End Try
  End Sub
  Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    Try

    Catch ex As Exception
      Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
    End Try
  End Sub
  Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    Try

      ' Releases the rescale helper when the form closes. A false result from Clean_GC is turned
      ' into an exception so the catch below reports it.
      Me._CLSrescaleForm.Dispose()
      Me._CLSrescaleForm = Nothing

      If (Not F_Application.Clean_GC()) Then
        Throw New Exception("Error on cleaning GC.")
      End If

    Catch ex As Exception
      Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
    End Try
  End Sub

#End Region

  Private Sub _lblABI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblABI.TextChanged
    Try
      ' Only exactly five characters after trimming count as a complete ABI. For example "03069"
      ' enables the CAB, while "0306" clears the bank name and the CAB.
      If (_lblABI.Text.Trim().Length = 5) Then
        _txtCAB.Enabled = True

      Else
        _lblBanca.Text = ""
        _txtCAB.Enabled = False
        ' Emptying the CAB raises its TextChanged when it held text, which resets the detail
        ' fields, the ID and the buttons.
        _txtCAB.Text = ""

      End If
    Catch ex As Exception
      Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
    End Try
  End Sub

  Private Sub _txtCAB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtCAB.TextChanged
    Try
      ' A five-character CAB completes the key. The lookup joins the untrimmed texts, so ABI
      ' "03069" and CAB "12345" search for "0306912345".
      If (_txtCAB.Text.Trim().Length = 5) Then
        _txtAgenzia.Enabled = True
        _txtIndirizzo.Enabled = True
        _txtCap.Enabled = True
        _txtComune.Enabled = True
        _txtProvincia.Enabled = True

        IDAgenziaCorrente = DBG_COMMON.ARCHIVIO_BANCHE_AGENZIE_GetID_ByABICAB(_lblABI.Text & _txtCAB.Text)
        _lblID.Text = IDAgenziaCorrente

        ' A positive ID means the branch exists: its row fills the fields and the form switches to
        ' update mode with delete enabled. Otherwise the form offers an insert only.
        If IDAgenziaCorrente > 0 Then
          Dim objData As DataRow
          objData = DBG_COMMON.ARCHIVIO_BANCHE_AGENZIE_GetRow_ByID(IDAgenziaCorrente)
          If Not IsNothing(objData) Then
            With Me
              ._txtAgenzia.Text = objData("AGENZIA")
              ._txtIndirizzo.Text = objData("INDIRIZZO")
              ._txtCap.Text = objData("CAP")
              ._txtComune.Text = objData("COMUNE")
              ._txtProvincia.Text = objData("PROVINCIA")
            End With
          End If
          _btnInserisci.Text = "AGGIORNA"
          _btnInserisci.Enabled = True
          _btnElimina.Enabled = True

        Else
          _btnInserisci.Text = "INSERISCI"
          _btnInserisci.Enabled = True
          _btnElimina.Enabled = False
        End If
      Else
        _txtAgenzia.Enabled = False
        _txtAgenzia.Text = ""
        _txtIndirizzo.Enabled = False
        _txtIndirizzo.Text = ""
        _txtCap.Enabled = False
        _txtCap.Text = ""
        _txtComune.Enabled = False
        _txtComune.Text = ""
        _txtProvincia.Enabled = False
        _txtProvincia.Text = ""


        ' Resetting to -1 keeps a later insert or delete from acting on the record found for an
        ' earlier key.
        IDAgenziaCorrente = -1
        _lblID.Text = IDAgenziaCorrente

        _btnInserisci.Text = "INSERISCI"
        _btnInserisci.Enabled = False
        _btnElimina.Enabled = False

      End If

    Catch ex As Exception
      Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
    End Try
  End Sub

  Private Sub _btnInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnInserisci.Click
    Try


      With Me
        ' Any ID below 1, including the -1 reset value, takes the insert path. The bank name is
        ' sent as shown in the label, along with two empty strings and the operator's name.
        If IDAgenziaCorrente < 1 Then

          Call DBG_COMMON.ARCHIVIO_BANCHE_AGENZIE_INSERT(._lblABI.Text & ._txtCAB.Text, ._lblBanca.Text, ._txtAgenzia.Text, ._txtIndirizzo.Text, ._txtCap.Text, ._txtComune.Text, ._txtProvincia.Text, "", "", Operatore._nome)
        Else
          'è un update
          Call DBG_COMMON.ARCHIVIO_BANCHE_AGENZIE_UPDATE(IDAgenziaCorrente, ._lblABI.Text & ._txtCAB.Text, ._lblBanca.Text, ._txtAgenzia.Text, ._txtIndirizzo.Text, ._txtCap.Text, ._txtComune.Text, ._txtProvincia.Text, "", "", Operatore._nome)
        End If


        ' Clearing the ABI after saving resets the whole form through the handler cascade, leaving
        ' the ID at -1.
        ._lblABI.Text = ""
        ._lblABI_TextChanged(Nothing, Nothing)
      End With
    Catch ex As Exception
      Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
    End Try
  End Sub

  Private Sub _btnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnElimina.Click
    Try
      ' The delete runs only for a positive ID, but the form is reset in either case.
      If IDAgenziaCorrente > 0 Then
        Call DBG_COMMON.ARCHIVIO_BANCHE_AGENZIE_DELETE(IDAgenziaCorrente, Operatore._nome)
      End If
      _lblABI.Text = ""
      _lblABI_TextChanged(Nothing, Nothing)

    Catch ex As Exception
      Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
    End Try
  End Sub

  Private Sub _lblABI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblABI.Click
    Try
      ' Allows one search dialog at a time. ShowDialog blocks until the dialog closes, and its
      ' FormClosed handler sets the field back to Nothing so a later click opens a fresh one.
      If (IsNothing(Me._frmRicerca)) Then
        Me._ricercaMODE = 1000
        Me._frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0D, 0D, _ricercaMODE, 2, Nothing, Nothing, False, False)
        Me._frmRicerca.ShowDialog(Me)
      Else
        Me._frmRicerca.Close()
      End If
    Catch ex As Exception
      Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
    End Try
  End Sub
  Private Sub _lblBanca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblBanca.Click
    Try
      If (IsNothing(Me._frmRicerca)) Then
        Me._ricercaMODE = 1000
        ' Same mode as the ABI label click, differing only in the sixth constructor argument.
        Me._frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0D, 0D, _ricercaMODE, 1, Nothing, Nothing, False, False)
        Me._frmRicerca.ShowDialog(Me)
      Else
        Me._frmRicerca.Close()
      End If
    Catch ex As Exception
      Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
    End Try
  End Sub
  Private Sub _btnRicerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRicerca.Click
    Try
      If (IsNothing(Me._frmRicerca)) Then
        Me._ricercaMODE = 1001
        ' Mode 1001 makes the confirmed row be read as a full ABICAB key instead of an ABI alone.
        Me._frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0D, 0D, _ricercaMODE, 3, Nothing, Nothing, False, False)
        Me._frmRicerca.ShowDialog(Me)
      Else
        Me._frmRicerca.Close()
      End If
    Catch ex As Exception
      Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
    End Try
  End Sub
  Friend WithEvents _frmRicerca As X010_RicercaGeneralizzata

  Private Sub _frmRicerca_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _frmRicerca.FormClosed
    Try
      ' Disposing and clearing the reference here is what lets the three click handlers open a new
      ' search afterwards.
      Me._frmRicerca.Dispose()
      Me._frmRicerca = Nothing

    Catch ex As Exception
      Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
    End Try
  End Sub
  Private Sub _frmRicerca_valoreConfermato(ByVal valore As System.Data.DataRow) Handles _frmRicerca.valoreConfermato
    Try

      Select Case Me._ricercaMODE
        Case 1000
          ' Clearing first makes TextChanged fire even when the same ABI is chosen again, so the
          ' CAB and the details are reset before the new value enables the CAB.
          _lblABI.Text = ""
          _lblABI.Text = valore!ABI
          ' The bank name is set after the ABI because the ABI handler empties it while the text
          ' is briefly blank.
          _lblBanca.Text = valore!BANCA
        Case 1001
          _lblABI.Text = ""
          ' The key is split by position: "0306912345" gives ABI "03069" and CAB "12345".
          _lblABI.Text = Mid(valore!ABICAB, 1, 5)
          _lblBanca.Text = valore!BANCA
          ' The CAB is set last, so its handler sees a complete ABI and looks up the branch
          ' record.
          _txtCAB.Text = Mid(valore!ABICAB, 6, 5)
        Case Else

      End Select


    Catch ex As Exception
      Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
    End Try
  End Sub

End Class
