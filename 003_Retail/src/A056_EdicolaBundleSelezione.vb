' A selection window that lists a bundle table in a read-only grid and records the CODICE of the
' row the user clicks, then closes itself so the caller can read that code through CodiceBoundle.
' The constructor builds the grid style from the table's name before binding the table, then
' sizes, places and optionally parents the form in the MDI container and creates the rescaler. The
' mouse handler is the only place the code is set, and the closing handler disposes the rescaler.
Option Explicit On

Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class A056_EdicolaBundleSelezione


	Dim _CLSrescaleForm As RidimensionamentoForm = Nothing

	Private Const NOMEFORM As String = "A056_EdicolaBundleSelezione"
	Private Const MSGPREFX As String = "0503"
	Dim _contenitoreMDI As Form = Nothing
	Dim _chiamante As Object = Nothing
	Dim _offsetMDIX As Decimal = 0
	Dim _offsetMDIY As Decimal = 0
	Dim _conn As SqlConnection
	Dim _ds As DataSet
	Dim _da As SqlDataAdapter
	Dim _codBoundle As String


	Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, _
		ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal tabellaBoundle As DataTable)
		Try
			' This call is required by the Windows Form Designer.
			Me.InitializeComponent()
			' The style's MappingName is the table's TableName, because a DataGrid applies only
			' the table style whose MappingName matches the bound DataTable's name.
			Me.FormattaGriglia(tabellaBoundle.TableName)

			_chiamante = chiamante

			' Add any initialization after the InitializeComponent() call.
			_contenitoreMDI = contenitoreMDI
			_offsetMDIX = offsetMDIX
			_offsetMDIY = offsetMDIY

			With Me
				.Width = 910 : .Height = 460
				.Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
				.Location = New System.Drawing.Point(50, 50)
				'---------------------------------------------------------
				If Not IsNothing(._contenitoreMDI) Then
					.MdiParent = ._contenitoreMDI
				Else
					' With no MDI parent the offsets are zeroed, so the rescaler below adds
					' nothing to the title height and border width.
					._offsetMDIX = 0 : ._offsetMDIY = 0
				End If
			End With

			' The MDI offsets are added to the global title height and border width, so the
			' 910x460 layout is rescaled from the 1024x768 reference with the container's frame
			' taken into account.
			_CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 910, 460)

			Call CaricaImmagini()
			Call CaricaTesti()

			If _VG_errMode = 144 Then
			End If

			_ds = New DataSet
			With Me
				' An empty code means nothing was chosen, and it stays empty if the form closes
				' without a row click.
				._codBoundle = ""
				._gridData.DataSource = tabellaBoundle
			End With

		Catch ex As Exception
			Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
		End Try
	End Sub

	Private Sub FormattaGriglia(ByVal mappingName As String)
		Dim colCodice As DataGridTextBoxColumn
		Dim colTitolo As DataGridTextBoxColumn
		Dim colDataFine As DataGridTextBoxColumn
		Dim colPerpetua As DataGridTextBoxColumn
		Dim gridTableStyle As DataGridTableStyle

		Try
			gridTableStyle = New DataGridTableStyle
			With gridTableStyle
				.MappingName = mappingName
			End With
			GestioneColoriApplicativo.StileGrigliaGeneralizzato(gridTableStyle)

			colCodice = New DataGridTextBoxColumn
			With colCodice
				' Width 0 hides the code column while CODICE stays in the row data that the click
				' handler reads.
				.Width = 0
				.HeaderText = _DG(MSGPREFX & "0501")
				.MappingName = "CODICE"
				.ReadOnly = True
			End With
			gridTableStyle.GridColumnStyles.Add(colCodice)

			colTitolo = New DataGridTextBoxColumn
			With colTitolo
				.Width = 680
				.HeaderText = _DG(MSGPREFX & "0502")
				.MappingName = "TITOLO"
				.ReadOnly = True
			End With
			gridTableStyle.GridColumnStyles.Add(colTitolo)

			colDataFine = New DataGridTextBoxColumn
			With colDataFine
				.Width = 100
				.HeaderText = _DG(MSGPREFX & "0503")
				.MappingName = "DATAFINE"
				.ReadOnly = True
			End With
			gridTableStyle.GridColumnStyles.Add(colDataFine)

			colPerpetua = New DataGridTextBoxColumn
			With colPerpetua
				.Width = 120
				.HeaderText = _DG(MSGPREFX & "0504")
				.MappingName = "PERPETUA"
				.ReadOnly = True
			End With
			gridTableStyle.GridColumnStyles.Add(colPerpetua)

			'aggiungo lo stile alla griglia:
			Me._gridData.TableStyles.Clear()
			Me._gridData.TableStyles.Add(gridTableStyle)

		Catch ex As Exception
			Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
		End Try
	End Sub
	Private Sub CaricaImmagini()
		Try
			With Me
			End With
		Catch ex As Exception
			Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
		End Try
	End Sub

	Private Sub CaricaTesti()
		Try
			With Me
			End With
		Catch ex As Exception
			Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
		End Try
	End Sub

	Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		Try
		Catch ex As Exception
			Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
		End Try
	End Sub

	Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
		Try
			_CLSrescaleForm.Dispose() : _CLSrescaleForm = Nothing
			If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")
		Catch ex As Exception
			Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
		End Try
	End Sub

	Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Try
			' Closing here leaves the selected code empty.
			Me.Close()
		Catch ex As Exception
			Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
		End Try
	End Sub

	Private Sub _gridData_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridData.MouseDown
		Dim retVal As Short = 0
		Try
			Dim HT As DataGrid.HitTestInfo
			Dim riga As Int32

			HT = Me._gridData.HitTest(e.X, e.Y)
			riga = HT.Row

			' HitTest reports column -1 when the click misses every cell column, so such clicks
			' select nothing.
			If HT.Column = -1 Then Return

			Dim tabellaBundle As New DataTable

			' The source's type name is compared, so only a plain DataTable source can produce a
			' selection.
			If Me._gridData.DataSource.GetType.ToString.Equals("System.Data.DataTable") Then
				tabellaBundle = DirectCast(Me._gridData.DataSource, DataTable)

				' With 3 visible rows, riga 0 to 2 passes, while -1 (a header click) or 3 and
				' above return without a selection.
				If Not (riga > -1 And riga < tabellaBundle.DefaultView.Count) Then Return

				' Reading through DefaultView makes the clicked row index follow the grid's
				' current sort order.
				_codBoundle = tabellaBundle.DefaultView(riga)("CODICE").ToString
				Me.Close()
			End If

			tabellaBundle.Dispose()

		Catch ex As Exception
			Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
		End Try
	End Sub

	''' <summary>
	''' Holds the chosen bundle code, or an empty string when the form closed without a valid row
	''' click.
	''' </summary>
	Public ReadOnly Property CodiceBoundle() As String
		Get
			Return (_codBoundle)
		End Get
	End Property

End Class
