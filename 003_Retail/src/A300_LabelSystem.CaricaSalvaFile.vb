' Saves and reloads a label layout as a text file of CR LF lines, and also handles the printer and
' paper pickers and the clearing of the _CUSTOM table. salveFile asks for a path and writes what
' caricaMatriceSuStringa builds: twenty header lines of print, margin, tile and data-source
' settings, each behind a 12-character tag, then sixteen lines for each box in _MATCAS. caricaFile
' reads a chosen file and passes its text to caricaStringaSuMatrice, which reads the same
' positions back into controls and a new box array, then refreshes the view. The printer and paper
' labels open X010_RicercaGeneralizzata modally. _ricercaMODE tells _frmRicerca_valoreConfermato
' which setting the confirmed row updates.
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class A300_LabelSystem
    Inherits Form

    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Structure casellaDinamica
        ''' <summary>
        ''' One printable box of the layout. The file stores sixteen of these fields in the order X,
        ''' Y, W, H, font name, size, bold, italic, underline, colour, text, border, asterisks,
        ''' number format, field flag, field index, which differs from the declaration order here.
        ''' </summary>
        Dim X As Integer
        Dim Y As Integer
        Dim W As Integer
        Dim H As Integer
        Dim FontName As String
        Dim FontSize As Decimal
        Dim FontBold As Boolean
        Dim FontItalic As Boolean
        Dim FontUnderline As Boolean
        ''' <summary>
        ''' Written as its ToArgb integer, which is negative for opaque colours (opaque red is
        ''' -65536). Loading reads it with Integer.Parse, which accepts the sign.
        ''' </summary>
        Dim TextColor As Color
        Dim Text As String
        Dim CampoAssociato As Boolean
        ''' <summary>
        ''' Saved as a plain integer but read back through Decimal.Parse and CInt.
        ''' </summary>
        Dim CampoIndice As Integer
        ''' <summary>
        ''' Never written to the file, so every box loaded by caricaStringaSuMatrice has this set to
        ''' Nothing.
        ''' </summary>
        Dim CampoMatriceValori() As String
        Dim StampaBordo As Boolean
        Dim AggiungiAsterischi As Boolean
        Dim FormatoNumeroStandard As Boolean
    End Structure
#Disable Warning IDE1006 ' Naming Styles
    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------------------------------------------------------------
#Enable Warning IDE1006 ' Naming Styles
    '------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Structure queryPredefinita
#Disable Warning IDE1006 ' Naming Styles
        Dim descrizione As String
        Dim isStoredProcedure As Boolean
        Dim stringaQuery As String
        Dim nomeStoredProcedure As String
#Enable Warning IDE1006 ' Naming Styles
    End Structure
    '------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub _btnClearCUSTOM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnClearCUSTOM.Click
        Dim MySQL As String
        ' Declared outside the Try so that the Finally block can dispose it whether the delete
        ' succeeds or throws.
        Dim cn As SqlClient.SqlConnection = Nothing

        Try
            '
            If Msg.Question("Eliminare tutto l'elenco?", True, 0) Then
                ' The database is touched only after the user confirms. The connection string is
                ' the first entry of GestioneDB.CNS.
                cn = New SqlClient.SqlConnection(GestioneDB.CNS(0))
                ' Removes every row of _CUSTOM. T-SQL allows DELETE without FROM.
                MySQL = "DELETE _CUSTOM"
                cn.Open()
                ' After the delete, the console selection handler is run again with null arguments
                ' so the emptied list is reloaded.
                GestioneDB.ExecCMD(cn, Nothing, MySQL, 0)
                '
                cn.Close()
                '
                CONSOLE_SelectedIndexChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(cn) Then cn.Dispose()
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub _btnCarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCarica.Click
        Try
            '
            caricaFile()
            '
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Lets the user pick one file, reads its whole text with F_Files.Leggi and passes it to
    ''' caricaStringaSuMatrice. Cancelling the dialog changes nothing.
    ''' </summary>
    Private Sub caricaFile()
        Dim currentDirectory As String
        Try
            '
            With _OpenFileDialog
                ' The working directory is saved here and restored after the dialog, because
                ' browsing in a file dialog can change it and relative paths used elsewhere would
                ' then resolve against the chosen folder.
                currentDirectory = IO.Directory.GetCurrentDirectory
                '
                .Filter = "File applicazione (*.set)|*.set|Tutti i file (*.*)|*.*"
                .InitialDirectory = "C:\"
                .Multiselect = False
                .Title = "Seleziona il file da aprire..."
                '
                If .ShowDialog() = DialogResult.OK Then
                    caricaStringaSuMatrice(F_Files.Leggi(.FileName, 0))
                End If
                '
                IO.Directory.SetCurrentDirectory(currentDirectory)
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Reads text in the layout written by caricaMatriceSuStringa. Every value follows a
    ''' 12-character tag, so Mid(line, 13) takes the value. Tags are never checked, and each field
    ''' is found only by its line position.
    ''' </summary>
    Private Sub caricaStringaSuMatrice(ByVal stringa As String)
        Dim matriceCaselle() As casellaDinamica
        Dim arr() As String
        Dim ii As Integer
        Dim passo As Integer
        Dim jj As Integer
        Dim casella As casellaDinamica
        Try
            matriceCaselle = Nothing
            ' Splitting on CR alone leaves the LF of each CR LF pair at the start of the next
            ' element. The loop below strips it and skips element 0, which has no LF.
            arr = stringa.Split(CChar(Chr(13)))
            '
            If Not IsNothing(arr) Then
                ' Drops the first character of every line after the first when it is not a digit,
                ' which removes the leading LF. This depends on CR LF endings: with CR alone, each
                ' header line would lose its leading # and its value would then start one
                ' character late.
                For jj = 1 To UBound(arr)
                    '
                    If Not (IsNumeric(Mid(arr(jj), 1, 1))) Then
                        arr(jj) = Mid(arr(jj), 2)
                    End If
                Next
                '
                ii = 0
                '
                _prtName = Mid(arr(0), 13)
                _prtFormatoCarta = Mid(arr(1), 13)
                ' Settings reach the controls one at a time. If a parse fails partway, the earlier
                ' controls keep their new values, while _MATCAS stays unchanged because it is
                ' replaced only after the box loop.
                _ckbOrientamentoOrizzontale.Checked = Boolean.Parse(Mid(arr(2), 13))
                _nupMargineSup.Value = Decimal.Parse(Mid(arr(3), 13))
                _nupMargineInf.Value = Decimal.Parse(Mid(arr(4), 13))
                _nupMargineSx.Value = Decimal.Parse(Mid(arr(5), 13))
                _nupMargineDx.Value = Decimal.Parse(Mid(arr(6), 13))
                '
                _numeroEtichetteDaStampare = Integer.Parse(Mid(arr(7), 13))
                ' The same saved count feeds both the field and the spinner.
                _nupEtichetteDaStampare.Value = Integer.Parse(Mid(arr(7), 13))
                ' The tile-enabled flag is read from arr(16) because the file writes it after the
                ' eight tile values held in arr(8) to arr(15).
                _ckbTegolaAttiva.Checked = Boolean.Parse(Mid(arr(16), 13))
                _nupTegolaX.Value = Integer.Parse(Mid(arr(8), 13))
                _nupTegolaY.Value = Integer.Parse(Mid(arr(9), 13))
                _nupTegolaW.Value = Integer.Parse(Mid(arr(10), 13))
                _nupTegolaH.Value = Integer.Parse(Mid(arr(11), 13))
                _nupTegolaSO.Value = Integer.Parse(Mid(arr(12), 13))
                _nupTegolaSV.Value = Integer.Parse(Mid(arr(13), 13))
                _nupTegolaNC.Value = Integer.Parse(Mid(arr(14), 13))
                _nupTegolaNR.Value = Integer.Parse(Mid(arr(15), 13))
                _ckbVisualizzaBordi.Checked = Boolean.Parse(Mid(arr(17), 13))
                ' True selects table mode and False selects query mode.
                If Boolean.Parse(Mid(arr(18), 13)) Then
                    _rdbTabella.Checked = True
                Else
                    _rdbQuery.Checked = True
                End If
                ' The drop-down handler runs first so the list is filled before the saved table
                ' name is selected from it.
                _cmbTABELLA_DropDown(Nothing, Nothing)
                _cmbTABELLA.SelectedItem = Mid(arr(19), 13)
                '
                ii = 20
                ' Each box takes exactly 16 lines, starting at index 20. The bound UBound(arr) -
                ' passo relies on the file's final CR LF leaving an empty last element. With one
                ' box, UBound is 36, so ii = 20 passes and ii = 36 stops the loop. Without that
                ' final terminator UBound would be 35 and the only box would be skipped.
                passo = 16
                Do While ii <= UBound(arr) - passo
                    '
                    casella.X = Integer.Parse(Mid(arr(0 + ii), 13))
                    casella.Y = Integer.Parse(Mid(arr(1 + ii), 13))
                    casella.W = Integer.Parse(Mid(arr(2 + ii), 13))
                    casella.H = Integer.Parse(Mid(arr(3 + ii), 13))
                    '
                    casella.FontName = Mid(arr(4 + ii), 13)
                    casella.FontSize = Decimal.Parse(Mid(arr(5 + ii), 13))
                    casella.FontBold = Boolean.Parse(Mid(arr(6 + ii), 13))
                    casella.FontItalic = Boolean.Parse(Mid(arr(7 + ii), 13))
                    casella.FontUnderline = Boolean.Parse(Mid(arr(8 + ii), 13))
                    '
                    casella.TextColor = Color.FromArgb(Integer.Parse(Mid(arr(9 + ii), 13)))
                    casella.Text = Mid(arr(10 + ii), 13)
                    casella.StampaBordo = Boolean.Parse(Mid(arr(11 + ii), 13))
                    casella.AggiungiAsterischi = Boolean.Parse(Mid(arr(12 + ii), 13))
                    casella.FormatoNumeroStandard = Boolean.Parse(Mid(arr(13 + ii), 13))
                    '
                    casella.CampoAssociato = Boolean.Parse(Mid(arr(14 + ii), 13))
                    ' Parsed through Decimal so a value with a fractional part is still accepted.
                    ' CInt then rounds it, with halves going to the even integer.
                    casella.CampoIndice = CInt(Decimal.Parse(Mid(arr(15 + ii), 13)))
                    casella.CampoMatriceValori = Nothing
                    '
                    aggiungiElementoMatriceCaselle(matriceCaselle)
                    matriceCaselle(UBound(matriceCaselle)) = casella
                    '
                    ii = ii + passo
                Loop
            End If
            '
            ELIMINA_TUTTO()
            ' The parsed array replaces _MATCAS only after ELIMINA_TUTTO has run, and it is
            ' Nothing when the file has no box lines. Field associations and the display are then
            ' refreshed from the new array.
            _MATCAS = matriceCaselle
            AGGIORNA_ASSOCIAZIONE_CAMPI_CASELLE()
            AGGIORNA_VISUALIZZAZIONE(False)
            '
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub _bTnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnSalva.Click
        Try
            '
            salveFile()
            ' 
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub salveFile()
        Dim currentDirectory As String
        Dim Stringa As String
        Try
            '
            With _SaveFileDialog
                ' The working directory is saved and restored here in the same way as in
                ' caricaFile.
                currentDirectory = IO.Directory.GetCurrentDirectory
                '
                .Filter = "File applicazione (*.set)|*.set|Tutti i file (*.*)|*.*"
                .InitialDirectory = "C:\"
                .Title = "Seleziona il file in cui salvare..."
                '
                If .ShowDialog() = DialogResult.OK Then
                    ' The whole text is built before anything is written, and writing happens only
                    ' when the text is not Nothing. A failure while building therefore leaves the
                    ' target file untouched.
                    Stringa = caricaMatriceSuStringa()
                    If Not IsNothing(Stringa) Then F_Files.ScriviNuovo(.FileName, Stringa, 0)
                End If
                '
                IO.Directory.SetCurrentDirectory(currentDirectory)
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the settings and boxes into CR LF lines. Each header tag "#IMP#nnnnn--" is 12
    ''' characters long, which matches Mid(line, 13) in caricaStringaSuMatrice. A value must not
    ''' contain a CR, because on load it would split into an extra line and shift every later field.
    ''' </summary>
    Private Function caricaMatriceSuStringa() As String
        Dim Stringa As String = ""
        Dim prefisso As String
        Dim ii As Integer
        '
        Try
            '
            Stringa += "#IMP#00001--" + _lblStampanteSEL.Text + Chr(13) + Chr(10)
            Stringa += "#IMP#00002--" + _lblFormatoCartaSEL.Text + Chr(13) + Chr(10)
            Stringa += "#IMP#00003--" + _ckbOrientamentoOrizzontale.Checked.ToString + Chr(13) + Chr(10)
            Stringa += "#IMP#00004--" + CStr(_nupMargineSup.Value) + Chr(13) + Chr(10)
            Stringa += "#IMP#00005--" + CStr(_nupMargineInf.Value) + Chr(13) + Chr(10)
            Stringa += "#IMP#00006--" + CStr(_nupMargineSx.Value) + Chr(13) + Chr(10)
            Stringa += "#IMP#00007--" + CStr(_nupMargineDx.Value) + Chr(13) + Chr(10)
            Stringa += "#IMP#00008--" + _numeroEtichetteDaStampare.ToString + Chr(13) + Chr(10)
            ' Tile values are written from the _tegola fields, whereas loading sets the _nupTegola
            ' spinners.
            Stringa += "#IMP#00009--" + _tegolaX.ToString + Chr(13) + Chr(10)
            Stringa += "#IMP#00010--" + _tegolaY.ToString + Chr(13) + Chr(10)
            Stringa += "#IMP#00011--" + _tegolaW.ToString + Chr(13) + Chr(10)
            Stringa += "#IMP#00012--" + _tegolaH.ToString + Chr(13) + Chr(10)
            Stringa += "#IMP#00013--" + _tegolaSO.ToString + Chr(13) + Chr(10)
            Stringa += "#IMP#00014--" + _tegolaSV.ToString + Chr(13) + Chr(10)
            Stringa += "#IMP#00015--" + _tegolaNC.ToString + Chr(13) + Chr(10)
            Stringa += "#IMP#00016--" + _tegolaNR.ToString + Chr(13) + Chr(10)
            Stringa += "#IMP#00017--" + _ckbTegolaAttiva.Checked.ToString + Chr(13) + Chr(10)
            Stringa += "#IMP#00018--" + _ckbVisualizzaBordi.Checked.ToString + Chr(13) + Chr(10)
            ' The tags jump to 00050 and 00051, but loading still reads these lines by position as
            ' elements 18 and 19.
            Stringa += "#IMP#00050--" + _rdbTabella.Checked.ToString + Chr(13) + Chr(10)
            Stringa += "#IMP#00051--" + _cmbTABELLA.Text + Chr(13) + Chr(10)
            '
            '------------------------------------------------------
            '				SALVATAGGIO CASELLE
            '------------------------------------------------------
            If Not IsNothing(_MATCAS) Then
                ' When _MATCAS is Nothing no box lines are written, and loading the file produces
                ' no boxes.
                For ii = 0 To UBound(_MATCAS)
                    ' Left-pads the index to ten digits and adds "##", giving 12 characters like
                    ' the header tags. Index 7 gives "0000000007##" and index 12 gives
                    ' "0000000012##".
                    prefisso = Mid("0000000000", Len(ii.ToString) + 1) + ii.ToString + "##"
                    Stringa += prefisso + _MATCAS(ii).X.ToString + Chr(13) + Chr(10)
                    Stringa += prefisso + _MATCAS(ii).Y.ToString + Chr(13) + Chr(10)
                    Stringa += prefisso + _MATCAS(ii).W.ToString + Chr(13) + Chr(10)
                    Stringa += prefisso + _MATCAS(ii).H.ToString + Chr(13) + Chr(10)
                    '
                    Stringa += prefisso + _MATCAS(ii).FontName.ToString + Chr(13) + Chr(10)
                    Stringa += prefisso + _MATCAS(ii).FontSize.ToString + Chr(13) + Chr(10)
                    Stringa += prefisso + _MATCAS(ii).FontBold.ToString + Chr(13) + Chr(10)
                    Stringa += prefisso + _MATCAS(ii).FontItalic.ToString + Chr(13) + Chr(10)
                    Stringa += prefisso + _MATCAS(ii).FontUnderline.ToString + Chr(13) + Chr(10)
                    '
                    Stringa += prefisso + _MATCAS(ii).TextColor.ToArgb.ToString + Chr(13) + Chr(10)
                    Stringa += prefisso + _MATCAS(ii).Text.ToString + Chr(13) + Chr(10)
                    Stringa += prefisso + _MATCAS(ii).StampaBordo.ToString + Chr(13) + Chr(10)
                    Stringa += prefisso + _MATCAS(ii).AggiungiAsterischi.ToString + Chr(13) + Chr(10)
                    Stringa += prefisso + _MATCAS(ii).FormatoNumeroStandard.ToString + Chr(13) + Chr(10)
                    '
                    Stringa += prefisso + _MATCAS(ii).CampoAssociato.ToString + Chr(13) + Chr(10)
                    Stringa += prefisso + _MATCAS(ii).CampoIndice.ToString + Chr(13) + Chr(10)
                Next
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Stringa = Nothing
        End Try
        ' When an error is caught, the message is shown and Nothing is returned.
        Return Stringa
    End Function
    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub _lblStampanteSEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblStampanteSEL.Click
        Dim myDT As DataTable
        Dim myArr() As String

        Try
            ' A click opens the picker only when none is open, and otherwise closes the open one.
            ' After the modal picker closes, the FormClosed handler sets _frmRicerca back to
            ' Nothing so the next click can open a new one.
            If IsNothing(_frmRicerca) Then
                ' Copies the installed printer names into an array sized to their count. With no
                ' printers the array is simply empty.
                ReDim myArr(PrinterSettings.InstalledPrinters.Count - 1)
                CType(PrinterSettings.InstalledPrinters, ICollection).CopyTo(myArr, 0)
                myDT = StringCollectionToDT(myArr)
                '
                _ricercaMODE = 8000
                ' _ricercaMODE is set before the picker is shown so that
                ' _frmRicerca_valoreConfermato treats the confirmed row as a printer. The same
                ' code 8000 is also passed to the picker itself.
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 8000, 1, Nothing, myDT, False, False)
                _frmRicerca.ShowDialog(Me)
            Else
                _frmRicerca.Close()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    ''' <summary>
    ''' Follows the printer picker's flow, but lists the paper sizes of the printer configured in
    ''' _docToPrint and uses mode 8001.
    ''' </summary>
    Private Sub _lblFormatoCartaSEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblFormatoCartaSEL.Click
        Dim myDT As DataTable
        Dim myArr() As PaperSize

        If IsNothing(_frmRicerca) Then
            ReDim myArr(_docToPrint.DefaultPageSettings.PrinterSettings.PaperSizes.Count - 1)
            CType(_docToPrint.DefaultPageSettings.PrinterSettings.PaperSizes, ICollection).CopyTo(myArr, 0)
            myDT = PaperSizeCollectionToDT(myArr)
            '
            _ricercaMODE = 8001
            _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, 8001, 1, Nothing, myDT, False, False)
            _frmRicerca.ShowDialog(Me)
        Else
            _frmRicerca.Close()
        End If
        '
    End Sub
    Private Sub _frmRicerca_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _frmRicerca.FormClosed

        Try
            ' Runs on every close of the picker, whether it was confirmed or closed by a second
            ' label click.
            _frmRicerca.Dispose()
            _frmRicerca = Nothing
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    ''' <summary>
    ''' Applies the confirmed row according to the mode set when the picker was opened. Column 0
    ''' holds the printer or paper name.
    ''' </summary>
    Private Sub _frmRicerca_valoreConfermato(ByVal valore As DataRow) Handles _frmRicerca.valoreConfermato
        Dim ii As Integer


        Try
            Select Case _ricercaMODE
                Case 8000
                    _prtName = CStr(valore.Item(0))

                Case 8001
                    ' An empty paper name is ignored. Otherwise the name is stored and the first
                    ' paper size with the same PaperName becomes the document's size. If none
                    ' matches, the size stays as it was, but the stored name and the print area
                    ' are still updated.
                    If valore.Item(0) <> "" Then
                        _prtFormatoCarta = CStr(valore.Item(0))
                        '
                        For ii = 0 To (_docToPrint.DefaultPageSettings.PrinterSettings.PaperSizes.Count - 1)
                            If _docToPrint.DefaultPageSettings.PrinterSettings.PaperSizes(ii).PaperName.ToString = valore.Item(0) Then
                                _docToPrint.DefaultPageSettings.PaperSize = _docToPrint.DefaultPageSettings.PrinterSettings.PaperSizes(ii)
                                Exit For
                            End If
                        Next
                        '
                        AGGIORNA_AREA_STAMPA()
                    End If
                Case Else
                    ' Any other mode leaves everything unchanged.
                    Exit Sub
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------------------------------
End Class
