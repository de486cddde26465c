' Manages the cash registers and fiscal printers configured for one workstation, storing and
' reading them through stored procedures. CaricaListaRiepilogo fills _lsvRegCassa with one row per
' device; selecting a row runs _lsvRegCassa_CaricaRegistratore, which clears the editor, reads
' that device's record, and calls VisualizzaOggettiNecessari so only the controls used by the
' device type are visible. Each row's text is the port name, and that name is the key sent back to
' the database. The Save button validates, inserts or updates inside a transaction, then resets
' the editor and reloads the list. Every database method opens its own connection and releases it
' with GestioneDB.KillConn in Finally.
Imports System.IO
Imports System.Data.SqlClient
Partial Public Class A080_DispositiviStampa
    Inherits System.Windows.Forms.Form

#Region " Costruzione pagina "

#End Region

	''' <summary>
	''' Compares the device-type combo text with the literal type names. Every branch sets all
	''' eleven controls, so nothing stays visible from the previously shown type. An empty or
	''' unknown type falls to Case Else and hides them all.
	''' </summary>
	Private Sub VisualizzaOggettiNecessari()
		Select Case (_cmbTipoMisuratore.Text)


			Case "EPSON FPMATE"
				_grbNumReg.Visible = True			'Numero registratore
				_grbComunicazioneSeriale.Visible = False			'Settaggi di comunicazione
				_lblIndirizzoIP.Visible = False
				_lblPercorso.Visible = True			'Percorso
				_TxtPercorso.Visible = True
				_btnPath.Visible = True
				_lblPercorsoChiaveRegistro.Visible = False			'Percorso chiave, Porta e Stampante di sistema
				_lblNomeStampante.Visible = False			'Stampante di sistema
				_cmbStampantiDiSistema.Visible = False
				_lblSottotipoMisuratore.Visible = False
				_cmbSottotipoMisuratore.Visible = False
			' The path text box is shown beside the IP-address label instead of the path label, so
			' this type enters its address in the same field that is loaded from the PERCORSO
			' column.
			Case "CUSTOM KUBE F"
				_grbNumReg.Visible = False
				_grbComunicazioneSeriale.Visible = True
				_lblIndirizzoIP.Visible = True
				_lblPercorso.Visible = False
				_TxtPercorso.Visible = True
				_btnPath.Visible = False
				_lblPercorsoChiaveRegistro.Visible = False			'Percorso chiave, Porta e Stampante di sistema
				_lblNomeStampante.Visible = False			'Stampante di sistema
				_cmbStampantiDiSistema.Visible = False
				_lblSottotipoMisuratore.Visible = False
				_cmbSottotipoMisuratore.Visible = False

			' The subtype combo is shown in place of the path box; on load it is filled from the
			' same PERCORSO value (see _lsvRegCassa_CaricaRegistratore).
			Case "XONXOFF"
				_grbNumReg.Visible = False
				_grbComunicazioneSeriale.Visible = True
				_lblIndirizzoIP.Visible = False
				_lblPercorso.Visible = False
				_TxtPercorso.Visible = False
				_btnPath.Visible = False
				_lblPercorsoChiaveRegistro.Visible = False			'Percorso chiave, Porta e Stampante di sistema
				_lblNomeStampante.Visible = False			'Stampante di sistema
				_cmbStampantiDiSistema.Visible = False
				_lblSottotipoMisuratore.Visible = True
				_cmbSottotipoMisuratore.Visible = True

			Case "OLIVETTI PRT 100F", "DITRON ZIP", "RCH SWING", "RCH GLOBE", "MICRELEC EDIPOS"
				_grbNumReg.Visible = False			'Numero registratore
				_grbComunicazioneSeriale.Visible = False			'Settaggi di comunicazione
				_lblIndirizzoIP.Visible = False
				_lblPercorso.Visible = True			'Percorso
				_TxtPercorso.Visible = True
				_btnPath.Visible = True
				_lblPercorsoChiaveRegistro.Visible = False			'Percorso chiave, Porta e Stampante di sistema
				_lblNomeStampante.Visible = False			'Stampante di sistema	
				_cmbStampantiDiSistema.Visible = False
				_lblSottotipoMisuratore.Visible = False
				_cmbSottotipoMisuratore.Visible = False
			' The system-printer combo is also filled from PERCORSO when a device is loaded.
			Case "STAMPANTE DI SISTEMA", "STAMPANTE DI SISTEMA CM"
				_grbNumReg.Visible = False
				_grbComunicazioneSeriale.Visible = False
				_lblIndirizzoIP.Visible = False
				_lblPercorso.Visible = False
				_TxtPercorso.Visible = False
				_btnPath.Visible = False
				_lblPercorsoChiaveRegistro.Visible = False
				_lblNomeStampante.Visible = True
				_cmbStampantiDiSistema.Visible = True
				_lblSottotipoMisuratore.Visible = False
				_cmbSottotipoMisuratore.Visible = False
			' The printer-name label is shown with the plain path text box rather than with the
			' system-printer combo.
			Case "EPSON T86F"
				_grbNumReg.Visible = False
				_grbComunicazioneSeriale.Visible = False
				_lblIndirizzoIP.Visible = False
				_lblPercorso.Visible = False
				_TxtPercorso.Visible = True
				_btnPath.Visible = False
				_lblPercorsoChiaveRegistro.Visible = False			'Percorso chiave, Porta e Stampante di sistema
				_lblNomeStampante.Visible = True			'Stampante di sistema
				_cmbStampantiDiSistema.Visible = False
				_lblSottotipoMisuratore.Visible = False
				_cmbSottotipoMisuratore.Visible = False
			Case "OPOS FISCAL PRINTER"
				_grbNumReg.Visible = False			'Numero registratore
				_grbComunicazioneSeriale.Visible = True			'Settaggi di comunicazione
				_lblIndirizzoIP.Visible = False
				_lblPercorso.Visible = True			'Percorso
				_TxtPercorso.Visible = True
				_btnPath.Visible = False
				_lblPercorsoChiaveRegistro.Visible = True			'Percorso chiave, Porta e Stampante di sistema
				_lblNomeStampante.Visible = False			'Stampante di sistema
				_cmbStampantiDiSistema.Visible = False
				_lblSottotipoMisuratore.Visible = False
				_cmbSottotipoMisuratore.Visible = False
			Case "DATAPROCESS"
				_grbNumReg.Visible = False		'Numero registratore
				_grbComunicazioneSeriale.Visible = False			'Settaggi di comunicazione
				_lblIndirizzoIP.Visible = False
				_lblPercorso.Visible = True			'Percorso
				_TxtPercorso.Visible = True
				_btnPath.Visible = True
				_lblPercorsoChiaveRegistro.Visible = False			'Percorso chiave, Porta e Stampante di sistema
				_lblNomeStampante.Visible = False			'Stampante di sistema
				_cmbStampantiDiSistema.Visible = False
				_lblSottotipoMisuratore.Visible = False
				_cmbSottotipoMisuratore.Visible = False
			Case "DISPLAY EPSON DM-D110", "DISPLAY RCH POS"
				_grbNumReg.Visible = False		'Numero registratore
				_grbComunicazioneSeriale.Visible = True			'Settaggi di comunicazione
				_lblIndirizzoIP.Visible = False
				_lblPercorso.Visible = False			'Percorso
				_TxtPercorso.Visible = False
				_btnPath.Visible = False
				_lblPercorsoChiaveRegistro.Visible = False			'Percorso chiave, Porta e Stampante di sistema
				_lblNomeStampante.Visible = False			'Stampante di sistema
				_cmbStampantiDiSistema.Visible = False
				_lblSottotipoMisuratore.Visible = False
				_cmbSottotipoMisuratore.Visible = False
			Case "RCH MULTISERVIZIO"

				_grbNumReg.Visible = False			'Numero registratore
				_grbComunicazioneSeriale.Visible = True			'Settaggi di comunicazione
				_lblIndirizzoIP.Visible = False
				_lblPercorso.Visible = False			'Percorso
				_TxtPercorso.Visible = True
				_btnPath.Visible = False
				_lblPercorsoChiaveRegistro.Visible = False			'Percorso chiave, Porta e Stampante di sistema
				_lblNomeStampante.Visible = True			'Stampante di sistema
				_cmbStampantiDiSistema.Visible = False
				_lblSottotipoMisuratore.Visible = False
				_cmbSottotipoMisuratore.Visible = False
			Case Else
				_grbNumReg.Visible = False			'Numero registratore
				_grbComunicazioneSeriale.Visible = False			'Settaggi di comunicazione
				_lblIndirizzoIP.Visible = False
				_lblPercorso.Visible = False			'Percorso
				_TxtPercorso.Visible = False
				_btnPath.Visible = False
				_lblPercorsoChiaveRegistro.Visible = False			'Percorso chiave, Porta e Stampante di sistema
				_lblNomeStampante.Visible = False			'Stampante di sistema
				_cmbStampantiDiSistema.Visible = False
				_lblSottotipoMisuratore.Visible = False
				_cmbSottotipoMisuratore.Visible = False
		End Select

	End Sub

	''' <summary>
	''' gestione caricamento comboSeriale prima apertura
	''' </summary>
	''' 
	Private Sub CmbPorta_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CmbPorta.DropDown
		' Rebuilds the port list every time it is opened, so it reflects the ports in use at that
		' moment.
		Dim _Conn As New SqlConnection
		Dim _Cmd As SqlCommand = Nothing
		Dim _Dtr As SqlDataReader
		Try
			If IsNothing(_Conn) Then _Conn = New SqlConnection
			_Conn.ConnectionString = GestioneDB.CNS
			_Conn.Open()

			_Cmd = _Conn.CreateCommand
			With _Cmd
				.CommandText = "SP_SELECT_PORTACOMUNICAZIONE"
				.CommandType = CommandType.StoredProcedure
				_Dtr = .ExecuteReader
			End With

			' The leading empty entry lets the user clear the port, which checkValiditaDati then
			' rejects.
			Me._CmbPorta.Items.Clear()
			Me._CmbPorta.Items.Add("")
			With _Dtr
				Do While .Read()
					' Ports already used by other rows or by the PhotoEuro and Azzurra combos are
					' left out, but the selected row's own port stays available.
					If PortaOccupata(_Dtr(0).ToString) = False Then
						If Not IsNothing(_Dtr(0)) Then
							Me._CmbPorta.Items.Add(_Dtr(0))
						End If
					End If
				Loop
				.Close()
			End With
		Catch ex As Exception
			Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", , Libreria_Impostazioni._VG_errMode), True)
		Finally
			GestioneDB.KillConn(_Conn)
		End Try
	End Sub

	''' <summary>
	''' Returns True if descPorta is the text of any list row other than the selected one, or if it
	''' equals the PhotoEuro or Azzurra port combo text. Example: rows COM1 and COM2 with COM2
	''' selected gives COM1 True, COM2 False, and COM3 False. With no selection, every listed port
	''' counts as taken.
	''' </summary>
	Private Function PortaOccupata(ByVal descPorta As String) As Boolean
		Dim bReturn As Boolean = False
		Dim descrizioneRiga As String

		Dim portaSelezionata As String = ""
		If _lsvRegCassa.SelectedIndices.Count > 0 Then
			portaSelezionata = _lsvRegCassa.SelectedItems(0).Text
		End If

		For i As Integer = 0 To _lsvRegCassa.Items.Count - 1
			descrizioneRiga = _lsvRegCassa.Items(i).Text
			If descrizioneRiga = descPorta And descrizioneRiga <> portaSelezionata Then
				bReturn = True
			End If
		Next

		If descPorta = Me._cmbPortaPhotoEuro.Text Then
			bReturn = True
		End If

		If descPorta = Me._cmbPortaAzzurra.Text Then
			bReturn = True
		End If

		Return bReturn
	End Function

	'Carica lista dei registratori di cassa
	Private Sub CaricaListaRiepilogo(ByVal codpostazione As String)
		Dim _Conn As New SqlConnection
		Dim _Cmd As SqlCommand = Nothing
		Dim _Dtr As SqlDataReader
		Try
			If IsNothing(_Conn) Then _Conn = New SqlConnection
			_Conn.ConnectionString = GestioneDB.CNS
			_Conn.Open()

			_Cmd = _Conn.CreateCommand
			With _Cmd
				.CommandText = "SP_REGISTRATORI_SELECT_MISURATORI_IN_POSTAZIONE"
				.CommandType = CommandType.StoredProcedure
			End With

			AddParameter(_Cmd, "@CODPOSTAZIONE", ParameterDirection.Input, codpostazione, SqlDbType.NChar, 10)

			_Dtr = _Cmd.ExecuteReader
			Dim lvt As ListViewItem

			'Carica ListView
			_lsvRegCassa.Items.Clear()
			While _Dtr.Read
				lvt = New ListViewItem()

				lvt.SubItems(0).Text = _Dtr(1).ToString

				If _Dtr(0).ToString = "STAMPANTE DI SISTEMA" Then
					' Only the exact type "STAMPANTE DI SISTEMA" is shortened to the "S.D.S."
					' prefix, which the selection handler tests by its first six characters. The
					' CM variant keeps its full name.
					lvt.SubItems.Add("S.D.S. " + _Dtr(3).ToString)
				Else
					lvt.SubItems.Add(_Dtr(0).ToString + " " + _Dtr(3).ToString)
				End If

				' Example: flag 3 or 1 gives the filled square (default). Flag 2 gives the empty
				' one, because only bit 0 is tested here; bit 1 drives the reports checkbox on
				' selection.
				If (CByte(_Dtr(2)) And 1) = 1 Then	'controlla se registro è default
					lvt.SubItems.Add("■")
				Else
					lvt.SubItems.Add("□")
				End If
				_lsvRegCassa.Items.Add(lvt)
			End While
			_Dtr.Close()

		Catch ex As Exception
			Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", , Libreria_Impostazioni._VG_errMode), True)
		Finally
			GestioneDB.KillConn(_Conn)
		End Try

		' These reloads run after the Try block, so they happen even when the device query fails.
		' They use the _codicePostazione field, not the codpostazione parameter.
		CaricaListaRiepilogoCategorieRegistratori(_codicePostazione, False)
		'carico anche la lista delle categorie omm prospetti
		CaricaListaRiepilogoCategorieProspetti(_codicePostazione, False)
		'carico anche la lista delle categorie omm info sec
		CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione, False)
		'carico anche la lista delle categorie preconti
		CaricaListaRiepilogoCategoriePreconti(_codicePostazione, False)
		'carico anche la lista delle categorie comande dgv
		CaricaListaRiepilogoCategorieComandeDGV(_codicePostazione, False)
	End Sub

	''' <summary>
	''' Bound to both Click and SelectedIndexChanged, so one click can run it twice. It stays
	''' repeatable because it first clears every editor field.
	''' </summary>
	Private Sub _lsvRegCassa_CaricaRegistratore(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lsvRegCassa.Click, _lsvRegCassa.SelectedIndexChanged
		Dim _Conn As New SqlConnection
		Dim _Cmd As SqlCommand = Nothing
		Dim _Dtr As SqlDataReader
		Try
			RipulisciDatiRegistratori()

			' The selected row's text (the port) and the workstation code from the text box
			' together identify the record.
			If _lsvRegCassa.SelectedIndices.Count > 0 Then
				Dim nomeporta As String = _lsvRegCassa.SelectedItems(0).Text

				If IsNothing(_Conn) Then _Conn = New SqlConnection
				_Conn.ConnectionString = GestioneDB.CNS
				_Conn.Open()

				_Cmd = _Conn.CreateCommand
				With _Cmd
					.CommandText = "SP_REGISTRATORI_DATI_MISURATORE_SELEZIONATO"
					.CommandType = CommandType.StoredProcedure
				End With

				AddParameter(_Cmd, "@CODPOSTAZIONE", ParameterDirection.Input, _txtCodicePostazione.Text, SqlDbType.NChar, 10)
				AddParameter(_Cmd, "@DESCPORTA", ParameterDirection.Input, nomeporta, SqlDbType.VarChar, 15)

				Dim bDefault As Byte = 0
				_Dtr = _Cmd.ExecuteReader
				With _Dtr
					While .Read
						' If several records come back, the last one read fills the controls.
						_cmbTipoMisuratore.Text = _Dtr("DESCRIZIONE").ToString
						_TxtVelocita.Text = _Dtr("BAUD").ToString
						_TxtParita.Text = _Dtr("PARITA").ToString
						_TxtDato.Text = _Dtr("DATO").ToString
						_TxtStop.Text = _Dtr("STOP").ToString
						If _Dtr("FLUSSO").ToString = "HARDWARE" Then
							_rdbFlusso02.Checked = True
						ElseIf _Dtr("FLUSSO").ToString = "XON/OFF" Then
							_rdbFlusso03.Checked = True
						Else
							_rdbFlusso01.Checked = True
						End If

						' One PERCORSO value feeds the path box, the subtype combo and the
						' system-printer combo. VisualizzaOggettiNecessari then decides which one
						' the user sees.
						Dim percorso As String = _Dtr("PERCORSO").ToString
						_TxtPercorso.Text = percorso
						_cmbSottotipoMisuratore.Text = percorso
						_cmbStampantiDiSistema.Text = percorso

						'29/01/2013
						Select Case _Dtr("BAUD").ToString		'nn_registratore
							Case "2"
								_rdbNumReg2.Checked = True
							Case "3"
								_rdbNumReg3.Checked = True
							Case "4"
								_rdbNumReg4.Checked = True
							Case Else
								_rdbNumReg1.Checked = True
						End Select

						'ScNoFisc
						_ChkScNoFisc.Checked = CBool(_Dtr("SCNOFISC"))
						' The stored port is added to the items before Text is set, so it is
						' present even though the drop-down handler later rebuilds the list.
						_CmbPorta.Items.Add(_Dtr("PORTA").ToString)
						_CmbPorta.Text = _Dtr("PORTA").ToString

						'Gestione rullo di stampa
						If Integer.Parse(CStr(_Dtr("RULLO"))) = 80 Then
							_rdb80mm.Checked = True
						Else
							_rdbMin80mm.Checked = True
						End If
						_txtDisplaySize.Text = _Dtr("DISPLAYSIZE").ToString
						_txtDisplayRighe.Text = _Dtr("DISPLAYRIGHE").ToString
						' The flag byte is kept so bit 1 (value 2) can drive the reports checkbox.
						' Example: 3 checks it and 1 leaves it unchecked.
						bDefault = CByte(_Dtr("REGDEFAULT"))
					End While
					.Close()
				End With
				' The connection is released before the UI work. The Finally block calls KillConn
				' again on the same object.
				GestioneDB.KillConn(_Conn)

				setModalita(True)
				_chkUsaPerRapporti.Visible = True
				_chkUsaPerRapporti.Checked = (bDefault And 2) = 2
			Else
				setModalita(False)
				_chkUsaPerRapporti.Visible = False
			End If
			' Runs in both branches after the type text is set. With nothing selected the type is
			' empty, so every optional control is hidden.
			VisualizzaOggettiNecessari()

			If _lsvRegCassa.SelectedIndices.Count > 0 Then
				' Column 2 holds the default marker, and the default button is disabled for the
				' row that already has it.
				Dim stateReg As String = _lsvRegCassa.SelectedItems(0).SubItems(2).Text

				If stateReg = "■" Then
					'disabilito il tasto default
					_btnDefault.Enabled = False
				Else
					_btnDefault.Enabled = True
				End If

				' System-printer rows marked "S.D.S." cannot be added to all free register
				' categories. The other bulk-add buttons stay enabled.
				If Mid(_lsvRegCassa.SelectedItems(0).SubItems(1).Text, 1, 6) = "S.D.S." Then
					_btnAggiungiATutteCategorieLibere.Enabled = False
				Else
					_btnAggiungiATutteCategorieLibere.Enabled = True
				End If

				_btnAggiungiATutteCategorieLiberePreconto.Enabled = True
				_btnAggiungiATutteCategorieLibereProspetto.Enabled = True
				_btnAggiungiATutteCategorieLibereInfoSec.Enabled = True
				_btnAggiungiATutteCategorieLibereComande.Enabled = True
				_btnAggiungiATutteCategorieLibereComandeRisto.Enabled = True
			Else
				_btnDefault.Enabled = False
				_btnAggiungiATutteCategorieLiberePreconto.Enabled = False
				_btnAggiungiATutteCategorieLibere.Enabled = False
				_btnAggiungiATutteCategorieLibereProspetto.Enabled = False
				_btnAggiungiATutteCategorieLibereInfoSec.Enabled = False
				_btnAggiungiATutteCategorieLibereComande.Enabled = False
				_btnAggiungiATutteCategorieLibereComandeRisto.Enabled = False
			End If

		Catch ex As Exception
			Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", , Libreria_Impostazioni._VG_errMode), True)
		Finally
			GestioneDB.KillConn(_Conn)
		End Try
	End Sub

	''' <summary>
	''' Resets the editor to empty text, flow option 1 and the 80 mm roll. It does not touch the
	''' register-number radios or the reports checkbox.
	''' </summary>
	Private Sub RipulisciDatiRegistratori()
		With Me
			._cmbTipoMisuratore.Text = ""
			._rdbFlusso01.Checked = True
			._CmbPorta.Text = ""
			._TxtVelocita.Clear()
			._TxtParita.Clear()
			._TxtDato.Clear()
			._TxtStop.Clear()
			._TxtPercorso.Clear()
			._ChkScNoFisc.Checked = False
			._cmbStampantiDiSistema.Text = ""
			._cmbSottotipoMisuratore.Text = ""
			._rdb80mm.Checked = True
			._txtDisplayRighe.Text = ""
			._txtDisplaySize.Text = ""

		End With

	End Sub

	''' <summary>
	''' Acts only when _inAggiornamento is set. It relies on a selected row, which holds because the
	''' button is disabled when nothing is selected.
	''' </summary>
	Private Sub _btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnDefault.Click

		Dim iRegCassa As Integer
		Dim _Conn As New SqlConnection
		Dim _Cmd As SqlCommand = Nothing
		Try
			If IsNothing(_Conn) Then _Conn = New SqlConnection
			_Conn.ConnectionString = GestioneDB.CNS
			_Conn.Open()
			If _inAggiornamento Then
				_Cmd = _Conn.CreateCommand
				With _Cmd
					.CommandText = "SP_REGISTRATORI_DATI_MISURATORE_DEFAULT_SET"
					.CommandType = CommandType.StoredProcedure
				End With
				AddParameter(_Cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
				AddParameter(_Cmd, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)
				_Cmd.ExecuteNonQuery()

				' After the stored procedure succeeds, the markers are updated in place instead of
				' reloading the list: every row is set to empty and then the selected row to
				' filled, so exactly one row shows as default.
				For iRegCassa = 0 To _lsvRegCassa.Items.Count - 1
					_lsvRegCassa.Items(iRegCassa).SubItems(2).Text = "□"
				Next
				_lsvRegCassa.SelectedItems(0).SubItems(2).Text = "■"
			End If
		Catch ex As Exception
			Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", , Libreria_Impostazioni._VG_errMode), True)
		Finally
			GestioneDB.KillConn(_Conn)
		End Try

	End Sub

	'Carica il percorso 		
	Private Sub _btnPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPath.Click
		' The folder dialog can change the process's current directory, so it is saved before the
		' dialog and restored after it.
		Try
			Dim fCurDirectory As String
			With _fbdPath
				'SOLO COSI FUNZIONA IL PERCORSO DEL BROWSER IN RETE!!!
				'Salvo e ripristino la DIR
				fCurDirectory = Directory.GetCurrentDirectory()
				.RootFolder = Environment.SpecialFolder.MyComputer
				.Description = Localizzazione._DG("00500504")
				If .ShowDialog = Windows.Forms.DialogResult.OK Then
					' A trailing backslash is appended. Example: choosing C:\Dati stores
					' "C:\Dati\".
					_TxtPercorso.Text = .SelectedPath & "\"
				End If
				Directory.SetCurrentDirectory(fCurDirectory)
			End With
		Catch ex As Exception
			Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", , Libreria_Impostazioni._VG_errMode), True)
		End Try
	End Sub


	''' <summary>
	''' Saves the device shown in the editor, either updating the selected record or inserting a new
	''' one depending on _inAggiornamento.
	''' </summary>
	Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
		Dim _Conn As New SqlConnection
		Dim _Cmd As SqlCommand = Nothing
		Try
			If IsNothing(_Conn) Then _Conn = New SqlConnection
			_Conn.ConnectionString = GestioneDB.CNS
			_Conn.Open()

			' checkValiditaDati returns True when the data is invalid, so the save runs only on
			' False.
			If checkValiditaDati() = False Then
				Dim _tran As SqlTransaction

				' Both the update and the insert run on one command bound to this transaction, and
				' are committed together.
				_tran = _Conn.BeginTransaction(IsolationLevel.ReadUncommitted)
				_Cmd = _Conn.CreateCommand

				If _inAggiornamento Then
					AggiornaRegistratorePostazione(_codicePostazione, _Cmd, _tran)
				Else
					InserisciRegistratorePostazione(_codicePostazione, _Cmd, _tran)
				End If
				_tran.Commit()
				' After the commit the editor is reset and the list is reloaded using the
				' workstation code from the text box.
				RipulisciDatiRegistratori()
				setModalita(False)
				VisualizzaOggettiNecessari()
                'aggiornoLista
                CaricaListaRiepilogo(_txtCodicePostazione.Text)
			End If
		Catch ex As Exception
			Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", , Libreria_Impostazioni._VG_errMode), True)

		Finally
			GestioneDB.KillConn(_Conn)
		End Try

	End Sub

	''' <summary>
	''' Returns True when a check fails, showing only the first failing message. Checks run in
	''' order: device type, port, system printer (only for the exact type "STAMPANTE DI SISTEMA"),
	''' numeric display size, numeric display rows. Example: type and port set, size "20", rows
	''' empty stops at the rows message and returns True.
	''' </summary>
	Private Function checkValiditaDati() As Boolean
		Try
			If _cmbTipoMisuratore.Text = "" Then
				Msg.Info(Localizzazione._DG("00500505"))
				Return True
			End If
			If _CmbPorta.Text = "" Then
				Msg.Info(Localizzazione._DG("00500507"))
				Return True
			End If
			If _cmbTipoMisuratore.Text = "STAMPANTE DI SISTEMA" And _cmbStampantiDiSistema.Text = "" Then
				Msg.Info(Localizzazione._DG("00500509"))
				Return True
			End If

			If Not IsNumeric(_txtDisplaySize.Text) Then
				Msg.Info(Localizzazione._DG("00500511"))
				Return True
			End If

			If Not IsNumeric(_txtDisplayRighe.Text) Then
				Msg.Info(Localizzazione._DG("00500513"))
				Return True
			End If

			Return False
		Catch ex As Exception
			Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", , Libreria_Impostazioni._VG_errMode), True)
		End Try
	End Function


End Class
