' Runs the license activation dialog for the customer data shown on the form. The constructor
' fills the customer fields from AppParameters and enables only the request button. That button
' validates the fields, builds a request code from the _txtPartitaIVA text and the hardware
' serial, saves it to a .kar file and shows it. It then unlocks the phone and file modes, which
' fill seven key boxes with a 64-character activation code. Confirm checks the code against the
' same _txtPartitaIVA text and hardware serial, then writes the activation file, the XML
' configuration and AppParameters. The _modalitaScritturaManuale flag and the enabled state of the
' buttons set the order in which these steps can happen.
Imports System.IO
Imports System.Windows.Forms.Form
Imports System.Xml
Public Class A002_Attivazione
    ''' <summary>
    ''' Created in the constructor once the size and MDI parent are set, and disposed in
    ''' Me_FormClosed.
    ''' </summary>
    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A002_Attivazione"
    Private Const MSGPREFX As String = "0009"
    ''' <summary>
    ''' When Nothing, the form opens top-level and the constructor resets both offsets to 0.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    ''' <summary>
    ''' Set to True by phone mode and False by file mode. The GotFocus handlers clear a key box only
    ''' when this is True.
    ''' </summary>
    Private _modalitaScritturaManuale As Boolean = False
    ''' <summary>
    ''' Relative path, resolved against the process current directory. That is why the file-mode
    ''' handler restores the current directory after the open dialog.
    ''' </summary>
    Private Const _percorsoFileAttivazione As String = "..\..\License\"
    Private Const _nomeFileAttivazione As String = "BELNEZAKeyManager.kat"
    Private Const _nomeFileRichiestaAttivazione As String = "BELNEZAKeyRequest"
    Private Const _estensioneFileRichiestaAttivazione As String = ".kar"
    ''' <summary>
    ''' Used by AggiornaDatiXML to open the settings file; also relative to the current directory.
    ''' </summary>
    Public Const _percorsoFileConf As String = "..\..\Configs\"
    Public Const _nomeFileConf As String = "Impostazioni.xml"
    ''' <summary>
    ''' Holds the last request code built by the request button.
    ''' </summary>
    Private _codiceRichiesta As String = ""

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Localized captions use keys made of MSGPREFX plus a four-digit number: 0001-0031 here, and
    ''' 05xx numbers for the messages elsewhere in the class.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " & Localizzazione._DG(MSGPREFX & "0001")
                ._lblHelp.Text = Localizzazione._DG(MSGPREFX & "0002")
                ._bnAttivazioneTelefonica.Text = Localizzazione._DG(MSGPREFX & "0003")
                ._bnAttivazioneDaFile.Text = Localizzazione._DG(MSGPREFX & "0004")
                ._bnCreazioneChiaveRichiesta.Text = Localizzazione._DG(MSGPREFX & "0005")
                ._grbCodicePostazione.Text = Localizzazione._DG(MSGPREFX & "0006")
                ._grbCodiceSblocco.Text = Localizzazione._DG(MSGPREFX & "0007")
                ._grbDatiCliente.Text = Localizzazione._DG(MSGPREFX & "0008")
                ._bnAnnulla.Text = Localizzazione._DG(MSGPREFX & "0009")
                ._bnConferma.Text = Localizzazione._DG(MSGPREFX & "0010")
                ._lblPartitaIVA.Text = Localizzazione._DG(MSGPREFX & "0011")
                ._lblCAP.Text = Localizzazione._DG(MSGPREFX & "0012")
                ._lblProvincia.Text = Localizzazione._DG(MSGPREFX & "0013")
                ._lblCodiceFiscale.Text = Localizzazione._DG(MSGPREFX & "0014")
                ._lblCitta.Text = Localizzazione._DG(MSGPREFX & "0015")
                ._lblIndirizzo.Text = Localizzazione._DG(MSGPREFX & "0016")
                ._lblRagioneSociale.Text = Localizzazione._DG(MSGPREFX & "0017")
                ._lblRF.Text = Localizzazione._DG(MSGPREFX & "0018")
                ._lblRB.Text = Localizzazione._DG(MSGPREFX & "0019")
                ._lblRE.Text = Localizzazione._DG(MSGPREFX & "0020")
                ._lblRD.Text = Localizzazione._DG(MSGPREFX & "0021")
                ._lblRC.Text = Localizzazione._DG(MSGPREFX & "0022")
                ._lblRA.Text = Localizzazione._DG(MSGPREFX & "0023")
                ._lblKG.Text = Localizzazione._DG(MSGPREFX & "0024")
                ._lblKF.Text = Localizzazione._DG(MSGPREFX & "0025")
                ._lblKE.Text = Localizzazione._DG(MSGPREFX & "0026")
                ._lblKD.Text = Localizzazione._DG(MSGPREFX & "0027")
                ._lblKC.Text = Localizzazione._DG(MSGPREFX & "0028")
                ._lblKB.Text = Localizzazione._DG(MSGPREFX & "0029")
                ._lblKA.Text = Localizzazione._DG(MSGPREFX & "0030")
                ._bnAttivazioneInternet.Text = Localizzazione._DG(MSGPREFX & "0031")
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the form before it is shown and puts the dialog in its first state: customer data
    ''' editable, key boxes locked, and only the request button enabled.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Dim __FontSize As Decimal
        Try
            InitializeComponent()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                .Width = 864
                .Height = 598
                __FontSize = 8.25
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(__FontSize), .Font.Style)

                .Location = New Point(80, 70)
                ' With no MDI container the offsets are zeroed, so the rescaler below receives
                ' only the global title and border values.
                If (Not IsNothing(._contenitoreMDI)) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            ' The last two sizes match the Width and Height set just above.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 864, 598)
            CaricaImmagini()
            CaricaTesti()

            abilitaBloccoDati(True)
            ' (False, True) makes the key boxes read-only and grey; the second argument has no
            ' effect when the first is False.
            abilitaBloccoChiave(False, True)
            Me._bnCreazioneChiaveRichiesta.Enabled = True
            Me._bnAttivazioneInternet.Enabled = False
            Me._bnAttivazioneTelefonica.Enabled = False
            Me._bnAttivazioneDaFile.Enabled = False
            Me._bnConferma.Enabled = False
            ' Mode 0 hides the help label and the mirror box until a key box is being edited.
            bloccoHelp(0)
            ' Pre-fills the customer fields from the current AppParameters, so a repeated
            ' activation starts from the stored data.
            Me._txtRagioneSociale.Text = AppParameters.Proprietario
            Me._txtPartitaIVA.Text = AppParameters.ProprietarioPIVA
            Me._txtCodiceFiscale.Text = AppParameters.ProprietarioCFIS
            Me._txtIndirizzo.Text = AppParameters.ProprietarioIndirizzo
            Me._txtCAP.Text = AppParameters.ProprietarioCAP
            Me._txtCitta.Text = AppParameters.ProprietarioCitta
            Me._txtProvincia.Text = AppParameters.ProprietarioProvincia
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Disposes the rescaler. A False result from Clean_GC is turned into an exception, so it is
    ''' reported through the same Msg.Err path.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If (Not F_Application.Clean_GC()) Then Throw New Exception("Error on cleaning GC.")
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing unless validation passes and the hardware serial is exactly 20 characters; a
    ''' serial of any other length is ignored without a message.
    ''' </summary>
    Private Sub _bnCreazioneChiaveRichiesta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnCreazioneChiaveRichiesta.Click
        If (validazioneDati()) Then
            Dim params As String = Guardian.GetHWSerial(Guardian._SerialeMode)
            If (Len(params) = 20) Then
                ' The request code combines the encoded _txtPartitaIVA digits with the
                ' 20-character serial, and the result is passed through Guardian.Encode.
                Dim keyRequest As String = Guardian.Encode(Guardian.CodificaNumero(Me._txtPartitaIVA.Text) & params)
                Me._codiceRichiesta = keyRequest

                ' scrivo la richiesta su un file .kar
                F_Files.ScriviNuovo(_percorsoFileAttivazione & _nomeFileRichiestaAttivazione & "_" & Me._txtPartitaIVA.Text & _estensioneFileRichiestaAttivazione, keyRequest, 0)

                ' visualizzo la richiesta
                Me._txtRA.Text = Mid(keyRequest, 1, 8)
                Me._txtRB.Text = Mid(keyRequest, 9, 8)
                Me._txtRC.Text = Mid(keyRequest, 17, 8)
                Me._txtRD.Text = Mid(keyRequest, 25, 8)
                Me._txtRE.Text = Mid(keyRequest, 33, 8)
                Me._txtRF.Text = Mid(keyRequest, 41, 4)
                ' Locks the customer data, so the _txtPartitaIVA value that went into the request
                ' is the same one that confirmation compares against.
                abilitaBloccoDati(False)
                ' Key boxes turn white but stay read-only until phone or file mode is chosen.
                abilitaBloccoChiave(True, True)
                Me._bnCreazioneChiaveRichiesta.Enabled = False
                Me._bnAttivazioneInternet.Enabled = True
                Me._bnAttivazioneTelefonica.Enabled = True
                Me._bnAttivazioneDaFile.Enabled = True
                Me._bnConferma.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the fields in order and stops at the first failure: shows its message, focuses that
    ''' field and returns False. _txtCodiceFiscale is not checked. Example: "1234567890A" fails the
    ''' digit test (0508) before the length test, while "123456789" fails only the length test
    ''' (0510).
    ''' </summary>
    Private Function validazioneDati() As Boolean
        If (Me._txtRagioneSociale.Text = "") Then _
            Msg.Info(Localizzazione._DG(MSGPREFX & "0502"), True, 0) : Me._txtRagioneSociale.Focus() : Return False
        If (Me._txtIndirizzo.Text = "") Then _
            Msg.Info(Localizzazione._DG(MSGPREFX & "0504"), True, 0) : Me._txtIndirizzo.Focus() : Return False
        If (Me._txtPartitaIVA.Text = "") Then _
            Msg.Info(Localizzazione._DG(MSGPREFX & "0506"), True, 0) : Me._txtPartitaIVA.Focus() : Return False
        If (Not funzioniStringaSoloNumeri(Me._txtPartitaIVA.Text)) Then _
            Msg.Info(Localizzazione._DG(MSGPREFX & "0508"), True, 0) : Me._txtPartitaIVA.Focus() : Return False
        If (Not Len(Me._txtPartitaIVA.Text) = 11) Then _
            Msg.Info(Localizzazione._DG(MSGPREFX & "0510"), True, 0) : Me._txtPartitaIVA.Focus() : Return False
        If (Me._txtCAP.Text = "") Then _
            Msg.Info(Localizzazione._DG(MSGPREFX & "0512"), True, 0) : Me._txtCAP.Focus() : Return False
        If (Me._txtCitta.Text = "") Then _
            Msg.Info(Localizzazione._DG(MSGPREFX & "0514"), True, 0) : Me._txtCitta.Focus() : Return False
        If (Me._txtProvincia.Text = "") Then _
            Msg.Info(Localizzazione._DG(MSGPREFX & "0516"), True, 0) : Me._txtProvincia.Focus() : Return False
        Return True
    End Function

    ''' <summary>
    ''' Tests each character with IsNumeric and returns False at the first one that fails. An empty
    ''' string returns True, but validazioneDati rejects an empty field before calling this.
    ''' </summary>
    Private Function funzioniStringaSoloNumeri(ByVal stringa As String) As Boolean
        Dim err As Boolean = True
        For c As Integer = 1 To Len(stringa)
            If (Not (IsNumeric(Mid(stringa, c, 1)))) Then
                err = False
                Exit For
            End If
        Next
        Return err
    End Function

    ''' <summary>
    ''' Toggles all seven customer fields together between editable with a white background and
    ''' read-only with a silver background.
    ''' </summary>
    Private Sub abilitaBloccoDati(ByVal abilita As Boolean)
        If (abilita) Then
            Me._txtRagioneSociale.ReadOnly = False
            Me._txtPartitaIVA.ReadOnly = False
            Me._txtCodiceFiscale.ReadOnly = False
            Me._txtIndirizzo.ReadOnly = False
            Me._txtCAP.ReadOnly = False
            Me._txtCitta.ReadOnly = False
            Me._txtProvincia.ReadOnly = False
            Me._txtRagioneSociale.BackColor = Color.White
            Me._txtPartitaIVA.BackColor = Color.White
            Me._txtCodiceFiscale.BackColor = Color.White
            Me._txtIndirizzo.BackColor = Color.White
            Me._txtCAP.BackColor = Color.White
            Me._txtCitta.BackColor = Color.White
            Me._txtProvincia.BackColor = Color.White

        Else
            Me._txtRagioneSociale.ReadOnly = True
            Me._txtPartitaIVA.ReadOnly = True
            Me._txtCodiceFiscale.ReadOnly = True
            Me._txtIndirizzo.ReadOnly = True
            Me._txtCAP.ReadOnly = True
            Me._txtCitta.ReadOnly = True
            Me._txtProvincia.ReadOnly = True
            Me._txtRagioneSociale.BackColor = Color.Silver
            Me._txtPartitaIVA.BackColor = Color.Silver
            Me._txtCodiceFiscale.BackColor = Color.Silver
            Me._txtIndirizzo.BackColor = Color.Silver
            Me._txtCAP.BackColor = Color.Silver
            Me._txtCitta.BackColor = Color.Silver
            Me._txtProvincia.BackColor = Color.Silver
        End If
    End Sub

    ''' <summary>
    ''' When abilita is True, ReadOnly follows soloLettura and the background is white. When abilita
    ''' is False, the boxes are read-only and silver whatever soloLettura says. Calls used here:
    ''' (True, True) shows the boxes locked, and (True, False) lets the user type.
    ''' </summary>
    Private Sub abilitaBloccoChiave(ByVal abilita As Boolean, ByVal soloLettura As Boolean)
        If (abilita) Then
            Me._txtKA.ReadOnly = soloLettura
            Me._txtKB.ReadOnly = soloLettura
            Me._txtKC.ReadOnly = soloLettura
            Me._txtKD.ReadOnly = soloLettura
            Me._txtKE.ReadOnly = soloLettura
            Me._txtKF.ReadOnly = soloLettura
            Me._txtKG.ReadOnly = soloLettura
            Me._txtKA.BackColor = Color.White
            Me._txtKB.BackColor = Color.White
            Me._txtKC.BackColor = Color.White
            Me._txtKD.BackColor = Color.White
            Me._txtKE.BackColor = Color.White
            Me._txtKF.BackColor = Color.White
            Me._txtKG.BackColor = Color.White
        Else
            Me._txtKA.ReadOnly = True
            Me._txtKB.ReadOnly = True
            Me._txtKC.ReadOnly = True
            Me._txtKD.ReadOnly = True
            Me._txtKE.ReadOnly = True
            Me._txtKF.ReadOnly = True
            Me._txtKG.ReadOnly = True
            Me._txtKA.BackColor = Color.Silver
            Me._txtKB.BackColor = Color.Silver
            Me._txtKC.BackColor = Color.Silver
            Me._txtKD.BackColor = Color.Silver
            Me._txtKE.BackColor = Color.Silver
            Me._txtKF.BackColor = Color.Silver
            Me._txtKG.BackColor = Color.Silver
        End If
    End Sub

    ''' <summary>
    ''' Sets the flag before moving focus, so the GotFocus on _txtKA clears that box and shows help
    ''' for segment 1.
    ''' </summary>
    Private Sub _bnAttivazioneTelefonica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAttivazioneTelefonica.Click
        abilitaBloccoChiave(True, False)
        resettaChiave()
        Me._modalitaScritturaManuale = True
        Me._txtKA.Focus()
    End Sub

    ''' <summary>
    ''' In manual mode, entering a segment clears it so it is retyped from scratch, and shows the
    ''' help for that segment's index.
    ''' </summary>
    Private Sub _txtKA_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKA.GotFocus
        If Me._modalitaScritturaManuale Then
            Me._txtKA.Clear()
            bloccoHelp(1)
        End If
    End Sub
    Private Sub _txtKB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKB.GotFocus
        If Me._modalitaScritturaManuale Then
            Me._txtKB.Clear()
            bloccoHelp(2)
        End If
    End Sub
    Private Sub _txtKC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKC.GotFocus
        If Me._modalitaScritturaManuale Then
            Me._txtKC.Clear()
            bloccoHelp(3)
        End If
    End Sub
    Private Sub _txtKD_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKD.GotFocus
        If Me._modalitaScritturaManuale Then
            Me._txtKD.Clear()
            bloccoHelp(4)
        End If
    End Sub
    Private Sub _txtKE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKE.GotFocus
        If Me._modalitaScritturaManuale Then
            Me._txtKE.Clear()
            bloccoHelp(5)
        End If
    End Sub
    Private Sub _txtKF_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKF.GotFocus
        If Me._modalitaScritturaManuale Then
            Me._txtKF.Clear()
            bloccoHelp(6)
        End If
    End Sub
    Private Sub _txtKG_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtKG.GotFocus
        If Me._modalitaScritturaManuale Then
            Me._txtKG.Clear()
            bloccoHelp(7)
        End If
    End Sub

    ''' <summary>
    ''' Each box refreshes the help mirror as text changes and moves focus to the next box when
    ''' full. Six boxes of 10 plus _txtKG with 4 make 64 characters, the length confirmation
    ''' requires.
    ''' </summary>
    Private Sub _txtKA_TextChanged(sender As System.Object, e As System.EventArgs) Handles _txtKA.TextChanged
        bloccoHelp(1)
        If (Len(Me._txtKA.Text) = 10) Then
            Me._txtKB.Focus()
        End If
    End Sub
    Private Sub _txtKB_TextChanged(sender As System.Object, e As System.EventArgs) Handles _txtKB.TextChanged
        bloccoHelp(2)
        If (Len(Me._txtKB.Text) = 10) Then
            Me._txtKC.Focus()
        End If
    End Sub
    Private Sub _txtKC_TextChanged(sender As System.Object, e As System.EventArgs) Handles _txtKC.TextChanged
        bloccoHelp(3)
        If (Len(Me._txtKC.Text) = 10) Then
            Me._txtKD.Focus()
        End If
    End Sub
    Private Sub _txtKD_TextChanged(sender As System.Object, e As System.EventArgs) Handles _txtKD.TextChanged
        bloccoHelp(4)
        If (Len(Me._txtKD.Text) = 10) Then
            Me._txtKE.Focus()
        End If
    End Sub
    Private Sub _txtKE_TextChanged(sender As System.Object, e As System.EventArgs) Handles _txtKE.TextChanged
        bloccoHelp(5)
        If (Len(Me._txtKE.Text) = 10) Then
            Me._txtKF.Focus()
        End If
    End Sub
    Private Sub _txtKF_TextChanged(sender As System.Object, e As System.EventArgs) Handles _txtKF.TextChanged
        bloccoHelp(6)
        If (Len(Me._txtKF.Text) = 10) Then
            Me._txtKG.Focus()
        End If
    End Sub
    Private Sub _txtKG_TextChanged(sender As System.Object, e As System.EventArgs) Handles _txtKG.TextChanged
        bloccoHelp(7)
        ' The last segment holds 4 characters; once it is full, focus moves to the confirm button.
        If (Len(Me._txtKG.Text) = 4) Then
            Me._bnConferma.Focus()
        End If
    End Sub

    ''' <summary>
    ''' One handler for all seven key boxes: leaving any of them hides the help.
    ''' </summary>
    Private Sub _txtKey_LostFocus(sender As System.Object, e As System.EventArgs) Handles _txtKG.LostFocus, _txtKF.LostFocus, _txtKE.LostFocus, _txtKD.LostFocus, _txtKC.LostFocus, _txtKB.LostFocus, _txtKA.LostFocus
        bloccoHelp(0)
    End Sub

    ''' <summary>
    ''' Mode 0 hides and blanks the help. Modes 1-7 show the text for message 0518-0524 and mirror
    ''' the matching key box, 1 for _txtKA through 7 for _txtKG. Any other value makes the help
    ''' visible but leaves its previous text.
    ''' </summary>
    Private Sub bloccoHelp(ByVal mode As Integer)
        If (mode = 0) Then
            Me._lblHelp.Visible = False
            Me._txtHelp.Visible = False
        Else
            Me._lblHelp.Visible = True
            Me._txtHelp.Visible = True
        End If
        Select Case mode
            Case 0
                Me._lblHelp.Text = ""
                Me._txtHelp.Text = ""
            Case 1
                Me._lblHelp.Text = Localizzazione._DG(MSGPREFX & "0518")
                Me._txtHelp.Text = Me._txtKA.Text
            Case 2
                Me._lblHelp.Text = Localizzazione._DG(MSGPREFX & "0519")
                Me._txtHelp.Text = Me._txtKB.Text
            Case 3
                Me._lblHelp.Text = Localizzazione._DG(MSGPREFX & "0520")
                Me._txtHelp.Text = Me._txtKC.Text
            Case 4
                Me._lblHelp.Text = Localizzazione._DG(MSGPREFX & "0521")
                Me._txtHelp.Text = Me._txtKD.Text
            Case 5
                Me._lblHelp.Text = Localizzazione._DG(MSGPREFX & "0522")
                Me._txtHelp.Text = Me._txtKE.Text
            Case 6
                Me._lblHelp.Text = Localizzazione._DG(MSGPREFX & "0523")
                Me._txtHelp.Text = Me._txtKF.Text
            Case 7
                Me._lblHelp.Text = Localizzazione._DG(MSGPREFX & "0524")
                Me._txtHelp.Text = Me._txtKG.Text
        End Select
    End Sub
    ''' <summary>
    ''' File mode: the flag is set to False before the boxes are filled. Filling _txtKA with 10
    ''' characters fires TextChanged, which moves focus to _txtKB, and in manual mode that GotFocus
    ''' would clear each segment as it arrives.
    ''' </summary>
    Private Sub _bnAttivazioneDaFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAttivazioneDaFile.Click
        abilitaBloccoChiave(True, True)
        resettaChiave()
        Me._modalitaScritturaManuale = False

        With Me._ofdChiave
            ' The open dialog can change the process current directory. The relative license and
            ' config paths depend on it, so it is saved here and restored after the dialog.
            Dim currentDir As String = Directory.GetCurrentDirectory
            .Filter = Localizzazione._DG(MSGPREFX & "0525")
            ' The dialog starts from AppParameters.Path, not from the relative
            ' _percorsoFileAttivazione.
            .InitialDirectory = AppParameters.Path & "\License\"
            .Multiselect = False
            .Title = Localizzazione._DG(MSGPREFX & "0526")
            If (.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
                Try
                    Dim keyTemp As String = F_Files.Leggi(.FileName, 0)
                    ' A file shorter than 64 characters leaves the boxes empty without a message.
                    ' A longer file is cut to its first 64 characters, then split 10 at a time
                    ' from positions 1, 11, 21 and so on up to 51, with the last 4 characters from
                    ' 61.
                    If (Len(keyTemp) >= 64) Then
                        keyTemp = Mid(keyTemp, 1, 64)
                        Me._txtKA.Text = Mid(keyTemp, 1, 10)
                        Me._txtKB.Text = Mid(keyTemp, 11, 10)
                        Me._txtKC.Text = Mid(keyTemp, 21, 10)
                        Me._txtKD.Text = Mid(keyTemp, 31, 10)
                        Me._txtKE.Text = Mid(keyTemp, 41, 10)
                        Me._txtKF.Text = Mid(keyTemp, 51, 10)
                        Me._txtKG.Text = Mid(keyTemp, 61, 4)
                        ' The chosen file is deleted once its contents are in the boxes; a read or
                        ' delete failure ends in message 0527.
                        File.Delete(.FileName)
                    End If
                Catch ex As Exception
                    Msg.Err(Localizzazione._DG(MSGPREFX & "0527"), True, 0)
                End Try
            End If
            Directory.SetCurrentDirectory(currentDir)
        End With
    End Sub

    ''' <summary>
    ''' Each Clear raises that box's TextChanged handler, which updates the help mirror.
    ''' </summary>
    Private Sub resettaChiave()
        Me._txtKA.Clear()
        Me._txtKB.Clear()
        Me._txtKC.Clear()
        Me._txtKD.Clear()
        Me._txtKE.Clear()
        Me._txtKF.Clear()
        Me._txtKG.Clear()
    End Sub

    ''' <summary>
    ''' Acts only when the seven boxes together hold exactly 64 characters; any other length makes
    ''' the click do nothing.
    ''' </summary>
    Private Sub _bnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnConferma.Click
        Dim activation As String = ""
        activation = Me._txtKA.Text & Me._txtKB.Text & Me._txtKC.Text & Me._txtKD.Text & Me._txtKE.Text & Me._txtKF.Text & Me._txtKG.Text
        If Len(activation) = 64 Then
            ' Field 3 of the code must equal the _txtPartitaIVA text and field 2 must equal the
            ' hardware serial read now, so a code made for another machine or another value is
            ' rejected. VB And evaluates both sides.
            If (Guardian.GETDATA_KEYATT(activation, 3) = Me._txtPartitaIVA.Text And Guardian.GETDATA_KEYATT(activation, 2) = Guardian.GetHWSerial(Guardian._SerialeMode)) Then
                Try
                    ' The activation file is written before the configuration is updated, so it
                    ' exists even if AggiornaDatiXML later fails and ends the application.
                    F_Files.ScriviNuovo(_percorsoFileAttivazione & _nomeFileAttivazione, activation, 0)
                    ' Fields 0 and 1 of the code become the customer code and the company code
                    ' saved in the configuration.
                    AggiornaDatiXML(Guardian.GETDATA_KEYATT(activation, 0), Guardian.GETDATA_KEYATT(activation, 1))
                    Msg.Info(Localizzazione._DG(MSGPREFX & "0529"), True, 0)
                    Me.Close()
                Catch ex As Exception
                    Msg.Err(Localizzazione._DG(MSGPREFX & "0531") & vbCrLf & Localizzazione._DG(MSGPREFX & "0532"), True, 0)
                End Try
            Else
                Msg.Info(Localizzazione._DG(MSGPREFX & "0534") & vbCrLf & Localizzazione._DG(MSGPREFX & "0535"), True, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the customer fields into the settings XML through XPath: the text of the cliente
    ''' element, its attributes, and the radice and azienda attributes of flags. It then copies the
    ''' same values into AppParameters, so the running application uses them at once. Any error is
    ''' reported and the application is terminated.
    ''' </summary>
    Private Sub AggiornaDatiXML(ByVal codiceCliente As String, ByVal codiceAzienda As String)
        Try
            Dim sx As New SostitutoHandlerXml(_percorsoFileConf & _nomeFileConf)
            With sx
                .SetValue("//cliente/text()", Me._txtRagioneSociale.Text)
                .SetValue("//cliente/@indirizzo", Me._txtIndirizzo.Text)
                .SetValue("//cliente/@citta", Me._txtCitta.Text)
                .SetValue("//cliente/@cap", Me._txtCAP.Text)
                .SetValue("//cliente/@provincia", Me._txtProvincia.Text)
                .SetValue("//cliente/@piva", Me._txtPartitaIVA.Text)
                .SetValue("//cliente/@codfiscale", Me._txtCodiceFiscale.Text)
                .SetValue("//flags/@radice", codiceCliente)
                .SetValue("//flags/@azienda", codiceAzienda)
            End With
            AppParameters._proprietario = Me._txtRagioneSociale.Text
            AppParameters._proprietarioIndirizzo = Me._txtIndirizzo.Text
            AppParameters._proprietarioCitta = Me._txtCitta.Text
            AppParameters._proprietarioCAP = Me._txtCAP.Text
            AppParameters._proprietarioProvincia = Me._txtProvincia.Text
            AppParameters._proprietarioPIVA = Me._txtPartitaIVA.Text
            AppParameters._proprietarioCFIS = Me._txtCodiceFiscale.Text
            AppParameters._radiceCodiceEntita = codiceCliente
            AppParameters._radiceAzienda = codiceAzienda
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Application.Exit()
            End
        End Try
    End Sub

    Private Sub _bnAttivazioneInternet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAttivazioneInternet.Click
        Try
        Catch ex As Exception
            Msg.Err(Localizzazione._DG(MSGPREFX & "0540") & vbCrLf & ex.Message, True, 0)
        End Try
    End Sub

End Class
