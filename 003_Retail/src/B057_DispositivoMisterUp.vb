' Drives an external cash device through a file exchange: requests go to ingresso.txt in the
' _VG_MISTERUP_port folder, and a timer polls the same folder for replies in uscita.txt. The
' constructor resets both files and the MisterUpTransaction.sys marker. AVVIO then writes one
' payment (I) or dispense (E) request and creates the marker. Each timer tick passes a reply to
' GestioneFileOUTPUT, which updates labels, reports to the calling A012_Scontrino, deletes the
' marker and closes the form. While the marker exists the form refuses to close, so the marker
' must be deleted before Me.Close can succeed.
Option Explicit On
Option Strict On

Imports System
Imports System.IO


Imports System.Data.SqlClient


Public Class B057_DispositivoMisterUp


#Region " Dichiarazioni "

  Private _CLSrescaleForm As RidimensionamentoForm = Nothing

  ' Costanti
  Private Const NOMEFORM As String = "B057_DispositivoMisterUp"
  Private Const MSGPREFX As String = "????"

  Private _contenitoreMDI As Form = Nothing
  Private _chiamante As Object = Nothing
  Private _offsetMDIX As Decimal = 0
  Private _offsetMDIY As Decimal = 0

  ''' <summary>
  ''' Requested amount in cents. A positive value collects a payment and zero or negative dispenses
  ''' money; the sign picks the branch in both AVVIO and GestioneFileOUTPUT.
  ''' </summary>
  Private _totaleInteroPer100 As Integer = 0

#End Region

#Region " Sub New "

  Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal totaleInteroPer100 As Integer)

    Try

      ' This call is required by the Windows Form Designer.
      Me.InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.

      _chiamante = chiamante
      _contenitoreMDI = contenitoreMDI
      _offsetMDIX = offsetMDIX
      _offsetMDIY = offsetMDIY

#Region " Ridimensionamento / Riposizionamento "

      Dim _width As Integer = 528
      Dim _height As Integer = 382
      ' Centers the form on a 1024x768 reference screen: (1024 - 528) / 2 = 248 and (768 - 382) /
      ' 2 = 193.
      Dim _StartX As Integer = CInt((1024 - _width) / 2)
      Dim _StartY As Integer = CInt((768 - _height) / 2)

      With Me
        .Width = _width
        .Height = _height
        .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
        ' Inside an MDI container the form sits at the origin. Standalone it is centered, and the
        ' MDI offsets are zeroed so the rescaler below adds nothing for them.
        If Not IsNothing(_contenitoreMDI) Then
          .Location = New Point(0, 0)
        Else
          .Location = New Point(_StartX, _StartY)
        End If
        If Not IsNothing(._contenitoreMDI) Then
          .MdiParent = ._contenitoreMDI
        Else
          ._offsetMDIX = 0
          ._offsetMDIY = 0
        End If
      End With


      _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, _width, _height)

#End Region

      Me.CaricaImmagini()

      Me.CaricaTesti()


      If _VG_errMode = enErrorMode.eM_Debug Then
      End If

      ' Sends a cancel and removes any old reply and marker before the new request, so that
      ' neither AVVIO's open-transaction check nor the timer reacts to a previous run.
      File.WriteAllText(_VG_MISTERUP_port & "ingresso.txt", "ANNULLA")
      File.Delete(_VG_MISTERUP_port & "uscita.txt")

      File.Delete(_VG_mainRoot & "Configs\MisterUpTransaction.sys")
      _tmrControlloFile.Enabled = True
      ' Must be set before AVVIO, which chooses the request from it.
      _totaleInteroPer100 = totaleInteroPer100
      Call AVVIO()

      ' In self-pay mode the form is hidden, but the timer still drives the exchange.
      If _VG_SelfPay_Enable Then
        Me.Visible = False
      End If

    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub

#End Region

#Region " Sub"

  Private Sub CaricaImmagini()

    Try

      With Me


      End With

    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub

  Private Sub CaricaTesti()

    Try

      With Me

      End With

    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub


  Private Sub _btnChiudi_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    Try
      Me.Close()
    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub

  Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

    Try

    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub

  Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    Try
      ' Blocks closing while a transaction is open. GestioneFileOUTPUT deletes the marker before
      ' calling Me.Close so that its own close goes through.
      If File.Exists(_VG_mainRoot & "Configs\MisterUpTransaction.sys") Then
        e.Cancel = True
        Exit Sub
      End If
    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub

  Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    Try
      ' Releases the rescaler. A failed GC cleanup is raised and reported through the same error
      ' handler.
      _CLSrescaleForm.Dispose()
      _CLSrescaleForm = Nothing

      If Not F_Application.Clean_GC() Then
        Throw New Exception("Error on cleaning GC.")
      End If
    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub

  Private Sub AVVIO()
    Dim strFileContent As String
    Dim strFileContentReverse As String
    Try
      ' Cases are tested in order, so 0 matches the -99999 To 0 branch and becomes a dispense
      ' request. Amounts beyond 99999 cents in either direction are rejected.
      Select Case (_totaleInteroPer100)

        Case Is < -99999

          Throw New Exception("Erogazione superiore a 999.99€ non consentito.")

        Case -99999 To 0 ' da 0,00 a -999,99

          ' controllo file aperto
          If File.Exists(_VG_mainRoot & "Configs\MisterUpTransaction.sys") Then
            Throw New Exception("Transazione già aperta in corso.")
          End If

          _lblDESCTotaleDaPagareErogare.Text = "TOTALE DA EROGARE"
          _lblDESCTotalePagatoErogato.Text = "TOTALE EROGATO"

          _lblTotaleDaPagareErogare.Text = Format(-_totaleInteroPer100 / 100D, "0.00")
          _lblTotalePagatoErogato.Text = Format(0.0, "0.00")

          ' Negates the total to a positive cent count. For a five-character string such as 01250,
          ' Insert(3, ".") gives 012.50, so -1250 is sent as E012.50.
          strFileContent = UniformaStringa((-_totaleInteroPer100).ToString, 5, False)
          strFileContent = strFileContent.Insert(3, ".") ' xxx.xx
          strFileContent = "E" & strFileContent.Trim

          ' The marker is written before the request is sent, so the form cannot be closed while
          ' the device works.
          File.WriteAllText(_VG_mainRoot & "Configs\MisterUpTransaction.sys", strFileContent & vbCrLf)

          File.WriteAllText(_VG_MISTERUP_port & "ingresso.txt", strFileContent & vbCrLf)

        Case 0 To 99999 ' da 0,00 a 999,99

          ' controllo file aperto
          If File.Exists(_VG_mainRoot & "Configs\MisterUpTransaction.sys") Then
            Throw New Exception("Transazione già aperta in corso.")
          End If

          _lblTotaleDaPagareErogare.Text = Format(_totaleInteroPer100 / 100D, "0.00")

          _lblTotalePagatoErogato.Text = Format(0.0, "0.00")

          ' Same layout as the dispense request but with prefix I: for a five-character string
          ' such as 01250 the request is I012.50.
          strFileContentReverse = UniformaStringa(_totaleInteroPer100.ToString, 5, False)
          strFileContentReverse = strFileContentReverse.Insert(3, ".") ' xxx.xx
          strFileContentReverse = "I" & strFileContentReverse.Trim

          File.WriteAllText(_VG_mainRoot & "Configs\MisterUpTransaction.sys", strFileContentReverse & vbCrLf)

          File.WriteAllText(_VG_MISTERUP_port & "ingresso.txt", strFileContentReverse & vbCrLf)

        Case Is > 99999

          Throw New Exception("Pagamento superiore a 999.99€ non consentito.")

      End Select

    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      ' On any error the form tries to close; Me_Closing cancels that if a marker is present.
      Me.Close()
    End Try

  End Sub

  Private Sub _tmrControlloFile_Tick(sender As System.Object, e As EventArgs) Handles _tmrControlloFile.Tick
    Try
      Dim strFileContent As String = ""

      ' The timer stays off while a reply is handled, and GestioneFileOUTPUT re-enables it only
      ' for status or unrecognized replies. Deleting the file after reading keeps the same reply
      ' from being processed twice.
      If File.Exists(_VG_MISTERUP_port & "uscita.txt") Then

        _tmrControlloFile.Enabled = False


        strFileContent = File.ReadAllText(_VG_MISTERUP_port & "uscita.txt")

        File.Delete(_VG_MISTERUP_port & "uscita.txt")

        GestioneFileOUTPUT(strFileContent)
      End If

    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try
  End Sub

  Private Sub GestioneFileOUTPUT(ByVal strFile As String)
    Dim arrLINEAnoCRLF As String()
    Dim restoDaErogare As Decimal
    Dim totEntratoInt As Decimal
    Dim totErogatoInt As Decimal
    Dim importoNonErogato As Decimal
    Dim strPrelevareLaDifferenzaAllaCassa As String
    Dim strImportoNonErogato As String
    Try

      ' Splits only on CR, so if lines end in CRLF every later element starts with LF. That is why
      ' later lines are read from character 3, which skips the LF and the leading letter.
      arrLINEAnoCRLF = strFile.Split(New Char() {Chr(13)})

      _lblTEST.Text = strFile

      ' Positive totals use the payment replies (S, I); zero or negative totals use the dispense
      ' reply (E).
      If _totaleInteroPer100 > 0 Then ' tolgo soldi alla cassa

        Select Case Mid(arrLINEAnoCRLF(0), 1, 1)

          Case "S" ' STATUS

            ' struttura  S000.20I000.00E000.00?  ( con ? -> TERMINATOR)
            ' S000.20I000.00E000.00

            Try
              _lblTotalePagatoErogato.Text = Mid(arrLINEAnoCRLF(0), 2).Replace(".", ",")
              ' Status replies are best effort: parse errors, including those rethrown by
              ' SendDepositChange, are ignored and polling resumes.
              SendDepositChange(CDec(Mid(arrLINEAnoCRLF(0), 2)) / 100)
            Catch ex As Exception

            End Try

            _tmrControlloFile.Enabled = True

            Exit Sub

          Case "I" ' INPUT

            ' struttura  I000.20I000.00E000.00?  ( con ? -> TERMINATOR)
            ' I000.20I000.00E000.00
            totEntratoInt = CDec(Mid(arrLINEAnoCRLF(0), 2).Replace(".", ","))
            totErogatoInt = CDec(Mid(arrLINEAnoCRLF(2), 3).Replace(".", ","))


            ' Example: a total of 1250 cents is 12.50. If only 10.00 was inserted, the transaction
            ' counts as cancelled and the marker is deleted so that Me.Close is not blocked.
            If Convert.ToDouble(totEntratoInt) < (_totaleInteroPer100 / 100) Then
              File.Delete(_VG_mainRoot & "Configs\MisterUpTransaction.sys")

              If Not _VG_SelfPay_Enable Then
                Msg.Info("TRANSAZIONE ANNULLATA", True, 0)
              End If
              Me.Close()
              Exit Sub
            Else
              ' Hands the inserted amount to the caller before the form closes.
              CType(_chiamante, A012_Scontrino)._trigger_TransazioneMISTERUPContanteDepositato = totEntratoInt
            End If

            File.Delete(_VG_mainRoot & "Configs\MisterUpTransaction.sys")


            Try
              _lblTotalePagatoErogato.Text = Mid(arrLINEAnoCRLF(0), 2).Replace(".", ",")
              SendDepositChange(CDec(Mid(arrLINEAnoCRLF(0), 2)) / 100)
            Catch ex As Exception

            End Try

            ' resto non erogato
            If totErogatoInt > 0 Then ' resto non erogato
              ' Change the device could not return is reported with a code taken from the fourth
              ' reply line. The message is printed if a printer name is configured and shown
              ' unless in self-pay mode.
              strPrelevareLaDifferenzaAllaCassa = "Resto non erogato per " & Format(totErogatoInt, "0.00") & " €" & vbCrLf & "CODICE: " & Mid(arrLINEAnoCRLF(3), 8) & vbCrLf & "Prelevare la differenza alla cassa."

              If _VG_GLORYCashEVO_PrinterName.Trim <> String.Empty Then

                B060_DispositivoGloryCashEVO.STAMPA_MATRICE("EROGAZIONE INCOMPLETA", 0, strPrelevareLaDifferenzaAllaCassa)

              End If
              If Not _VG_SelfPay_Enable Then

                Msg.Info(strPrelevareLaDifferenzaAllaCassa, True, 0)

              End If
            End If
            ' Tells the caller the transaction is over; the marker was already deleted, so this
            ' close succeeds.
            CType(_chiamante, A012_Scontrino)._trigger_TransazioneMISTERUPAperta = False
            Me.Close()
            Exit Sub

          Case Else

            _tmrControlloFile.Enabled = True

        End Select

      Else ' 'dispositivo di pagamento'

        Select Case Mid(arrLINEAnoCRLF(0), 1, 1)

          Case "E" ' EROGAZIONE

            ' struttura  E000.20E000.00R000.20?( con ? -> TERMINATOR)
            ' E000.20E000.00R000.20

            restoDaErogare = CDec(Mid(arrLINEAnoCRLF(0), 2).Replace(".", ","))

            ' The second reply line holds the amount that was not dispensed.
            importoNonErogato = CDec(Mid(arrLINEAnoCRLF(1), 3).Replace(".", ","))

            File.Delete(_VG_mainRoot & "Configs\MisterUpTransaction.sys")

            Try
              _lblTotalePagatoErogato.Text = Mid(arrLINEAnoCRLF(0), 2).Replace(".", ",")
            Catch ex As Exception

            End Try

            ' resto non erogato
            If importoNonErogato > 0 Then ' resto non erogato
              strImportoNonErogato = "Importo non erogato per " & Format(importoNonErogato, "0.00") & " €" & vbCrLf & "CODICE: " & Mid(arrLINEAnoCRLF(2), 8) & vbCrLf & "Prelevare la differenza alla cassa."

              If _VG_GLORYCashEVO_PrinterName.Trim <> String.Empty Then

                B060_DispositivoGloryCashEVO.STAMPA_MATRICE("EROGAZIONE INCOMPLETA", 0, strImportoNonErogato)

              End If
              ' Unlike the payment branch, this message is shown even in self-pay mode.
              Msg.Info(strImportoNonErogato, True, 0)
            End If

            ' Clears the caller's open-transaction flag; the marker was deleted above, so the
            ' close is not cancelled.
            CType(_chiamante, A012_Scontrino)._trigger_TransazioneMISTERUPAperta = False
            Me.Close()

          Case Else

            _tmrControlloFile.Enabled = True

        End Select

      End If

    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub



  Public Sub _btnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnAnnulla.Click

    Try
      ' Cancel is only sent while a transaction is open. The button is disabled to avoid repeated
      ' commands, and the form stays open until a reply deletes the marker.
      If File.Exists(_VG_mainRoot & "Configs\MisterUpTransaction.sys") Then
        _btnAnnulla.Enabled = False
        File.WriteAllText(_VG_MISTERUP_port & "ingresso.txt", "ANNULLA")
      End If
    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try
  End Sub


  Private Sub SendDepositChange(ByVal deposito As Decimal)
    ' This Static local keeps the last logged deposit across calls on this form instance, starting
    ' at 0. Event 590 is logged only when the amount changes, so a first deposit of 0 is not
    ' logged.
    Static depositoPrevio As Decimal

    Try
      If deposito <> depositoPrevio Then
        CType(_chiamante, A012_Scontrino).DB_EVENTI_SQL_INSERT_WithoutCA(590, "Deposito aggiornato", "", deposito)
        depositoPrevio = deposito
      End If
    Catch ex As Exception
      ' Passes failures to the callers, and both call sites ignore them in empty Catch blocks.
      Throw ex
    End Try

  End Sub

#End Region



End Class
