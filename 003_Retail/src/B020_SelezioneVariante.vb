' Lets the operator choose the variants of a product on the current receipt line and keeps them in
' an encoded description string. The string holds a base text followed by '§'-separated segments,
' each made of a 16-character variant code, a sign, a level from 1 to 3 and a five-digit amount in
' cents. The grid-click and insert handlers rewrite that string, VisualizzaDescrizione decodes it
' into the label, and SINCRONIZZA_SCONTRINO sends it back to the calling receipt form after every
' change. FillGrid lists the product's variants through a stored procedure filtered by the letter
' range in _filtraDA/_filtraA, and enables only the letter buttons the procedure reports. Variant
' names and price variations are fetched one code at a time with separate stored-procedure calls,
' each on its own connection.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Linq
Imports System.Drawing

Public Class B020_SelezioneVariante

#Region "Dichiarazioni"
    ''' <summary>
    ''' Created in the constructor with the MDI offsets, then disposed and cleared in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "B020_SelezioneVariante"
    Private Const MSGPREFX As String = "0905"

    ''' <summary>
    ''' MDI container supplied by the caller; when Nothing the form opens on its own and both
    ''' offsets are set to 0.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' The form that opened this one: SINCRONIZZA_SCONTRINO casts it to A012_Scontrino, so with any
    ''' other type every sync ends in an error report. It is also handed to the on-screen keyboard.
    ''' </summary>
    Private _chiamante As Object = Nothing

    ''' <summary>
    ''' Added to the title height and border width given to the rescaler; forced to 0 when there is
    ''' no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    Private _ds As DataSet
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' Created once and reused: FillGrid sets its connection string and opens it on every load,
    ''' then hands it to GestioneDB.KillConn in its Finally block.
    ''' </summary>
    Private _conn As SqlConnection

    ''' <summary>The tables whose field lengths size the procedure parameters here.</summary>
    Private Enum Tabelle
        Varianti
        Prodotti
    End Enum

    ''' <summary>
    ''' Length of a text field of the variants or products table, as the other screens size the
    ''' same parameters (codes and operator 16, variant name 200). Any other field gives 0, which
    ''' lets the parameter take the length of its value.
    ''' </summary>
    Private Function GetLunghezzaCampo(ByVal tabella As Tabelle, ByVal campo As String) As Integer
        Select Case campo.ToUpper
            Case "CODVARIANTE", "CODPRODOTTO", "UTENTE"
                Return 16
            Case "DENOMINAZIONE"
                Return IIf(tabella = Tabelle.Varianti, 200, 0)
        End Select
        Return 0
    End Function


    Private _codiceProdotto As String = ""
    ''' <summary>
    ''' Encoded receipt-line text: a base part, then one '§'-prefixed segment per chosen variant
    ''' with code (chars 1-16), sign (17), level digit (18), whole units (19-21) and cents (22-23).
    ''' Example: the padded code, then '+2' and '00300', means level 2 adding 3.00. Every edit
    ''' rewrites this field, and the caller receives it through SINCRONIZZA_SCONTRINO.
    ''' </summary>
    Private _descrizioneProdotto As String = ""

    ''' <summary>
    ''' Grid source. SqlDataAdapter.Fill appends to the table, so each reload clears Rows before
    ''' calling FillGrid.
    ''' </summary>
    Private _tbVarianti As New DataTable("RESULT")

    ''' <summary>
    ''' Current letter range, empty on the first load. Kept so that a reload after an on-the-fly
    ''' insert uses the same filter the operator chose.
    ''' </summary>
    Private _filtraDA As String = ""
    Private _filtraA As String = ""
#End Region


#Region "Form"
    ''' <summary>
    ''' Order matters: the product code is stored before FillGrid because the listing procedure
    ''' reads _codiceProdotto, and the grid is bound to the table after the first fill. An exception
    ''' here is reported with Msg.Err and the form is still constructed, possibly only partly set
    ''' up.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codiceProdotto As String, ByVal descrizioneProdotto As String)
        MyBase.New()

        Try
            Me.InitializeComponent()

            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            With Me
                ' dim. max.
                .Width = 432
                .Height = 580
                ' font
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                ' posizione
                .Location = New Point(26 * 3, 36 * 3)

                ' eredita il form MDI ed aggiungi l'offset MDI
                If Not IsNothing(Me._contenitoreMDI) Then
                    ' With a container the form becomes an MDI child and the offsets shift the
                    ' rescaling below.
                    .MdiParent = Me._contenitoreMDI
                Else
                    ' Without a container the offsets are dropped so the rescaler does not shift a
                    ' top-level form.
                    Me._offsetMDIX = 0
                    Me._offsetMDIY = 0
                End If
            End With

            ' rescaling & traduzione interfaccia
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 432, 580)

            ' caricamenti
            Me.CaricaImmagini()
            Me.CaricaTesti()

            ' traduzione testi specifici
            If _VG_errMode = enErrorMode.eM_Debug Then
            End If

            With Me
                ._codiceProdotto = codiceProdotto
                ._descrizioneProdotto = descrizioneProdotto

                ._ds = New DataSet()
                ' First load uses the empty filter; later reloads clear and refill this same table
                ' instance, so the binding on the next line stays valid.
                Me.FillGrid(_filtraDA, _filtraA)

                ._dgvVarianti.DataSource = Me._tbVarianti

                ' Shows the variants already encoded in the description received from the caller.
                Me.VisualizzaDescrizione()

            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try

            With Me
            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   Selezione Varianti..."

            End With

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' cleaning
            Me._CLSrescaleForm.Dispose() : Me._CLSrescaleForm = Nothing

            ' A False result from Clean_GC is turned into an exception so it reaches the same
            ' error report as any other failure.
            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Button"
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try

            ' Nothing is saved on close: each change has already been sent to the receipt form by
            ' SINCRONIZZA_SCONTRINO.
            Me.Close()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub FillGrid(ByVal da As String, ByVal a As String)
        Dim cmd As SqlCommand = Nothing

        Try
            Dim param As SqlParameter

            ' The connection object is made only once; later reloads reuse it.
            If IsNothing(_conn) Then _conn = New SqlConnection

            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            cmd = _conn.CreateCommand()
            With cmd
                .CommandText = "SP_VARIANTI_SELECT_BY_CODPRODOTTO"
                .CommandType = CommandType.StoredProcedure

                Call OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Input, _codiceProdotto, SqlDbType.NChar, 16)

                ' Both bounds are single characters: empty on the first load, the same letter for
                ' a letter button (e.g. 'C','C'), or a group range such as 'A','I'.
                Call OLD_FUNCTION.AddParameter(cmd, "@da", ParameterDirection.Input, da, SqlDbType.NChar, 1)
                Call OLD_FUNCTION.AddParameter(cmd, "@a", ParameterDirection.Input, a, SqlDbType.NChar, 1)

                ' Output listing the letters that have variants; its value is read only after
                ' Fill, since ADO.NET sets output parameters once the result set has been
                ' consumed.
                param = OLD_FUNCTION.AddParameter(cmd, "@LETTERS", ParameterDirection.Output, "", SqlDbType.NVarChar, 50)
            End With

            Me._da = New SqlDataAdapter(cmd)

            Call Me._da.Fill(Me._tbVarianti)

            ' Example: @LETTERS = 'ABR' turns A and B green and R red, while every other letter is
            ' greyed and disabled.
            Dim lettersDIP As String = param.Value.ToString()

            ' Colours follow the three group buttons: A-I green, J-Q white, R-Z red, and a missing
            ' letter gets ControlDarkDark. Contains is case-sensitive, so only upper-case letters
            ' in @LETTERS count.
            Me._btnA.BackColor = IIf(lettersDIP.Contains("A"), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.SystemColors.ControlDarkDark)
            Me._btnB.BackColor = IIf(lettersDIP.Contains("B"), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.SystemColors.ControlDarkDark)
            Me._btnC.BackColor = IIf(lettersDIP.Contains("C"), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.SystemColors.ControlDarkDark)
            Me._btnD.BackColor = IIf(lettersDIP.Contains("D"), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.SystemColors.ControlDarkDark)
            Me._btnE.BackColor = IIf(lettersDIP.Contains("E"), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.SystemColors.ControlDarkDark)
            Me._btnF.BackColor = IIf(lettersDIP.Contains("F"), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.SystemColors.ControlDarkDark)
            Me._btnG.BackColor = IIf(lettersDIP.Contains("G"), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.SystemColors.ControlDarkDark)
            Me._btnH.BackColor = IIf(lettersDIP.Contains("H"), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.SystemColors.ControlDarkDark)
            Me._btnI.BackColor = IIf(lettersDIP.Contains("I"), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.SystemColors.ControlDarkDark)
            Me._btnJ.BackColor = IIf(lettersDIP.Contains("J"), System.Drawing.Color.White, System.Drawing.SystemColors.ControlDarkDark)
            Me._btnK.BackColor = IIf(lettersDIP.Contains("K"), System.Drawing.Color.White, System.Drawing.SystemColors.ControlDarkDark)
            Me._btnL.BackColor = IIf(lettersDIP.Contains("L"), System.Drawing.Color.White, System.Drawing.SystemColors.ControlDarkDark)
            Me._btnM.BackColor = IIf(lettersDIP.Contains("M"), System.Drawing.Color.White, System.Drawing.SystemColors.ControlDarkDark)
            Me._btnN.BackColor = IIf(lettersDIP.Contains("N"), System.Drawing.Color.White, System.Drawing.SystemColors.ControlDarkDark)
            Me._btnO.BackColor = IIf(lettersDIP.Contains("O"), System.Drawing.Color.White, System.Drawing.SystemColors.ControlDarkDark)
            Me._btnP.BackColor = IIf(lettersDIP.Contains("P"), System.Drawing.Color.White, System.Drawing.SystemColors.ControlDarkDark)
            Me._btnQ.BackColor = IIf(lettersDIP.Contains("Q"), System.Drawing.Color.White, System.Drawing.SystemColors.ControlDarkDark)
            Me._btnR.BackColor = IIf(lettersDIP.Contains("R"), System.Drawing.Color.Red, System.Drawing.SystemColors.ControlDarkDark)
            Me._btnS.BackColor = IIf(lettersDIP.Contains("S"), System.Drawing.Color.Red, System.Drawing.SystemColors.ControlDarkDark)
            Me._btnT.BackColor = IIf(lettersDIP.Contains("T"), System.Drawing.Color.Red, System.Drawing.SystemColors.ControlDarkDark)
            Me._btnU.BackColor = IIf(lettersDIP.Contains("U"), System.Drawing.Color.Red, System.Drawing.SystemColors.ControlDarkDark)
            Me._btnV.BackColor = IIf(lettersDIP.Contains("V"), System.Drawing.Color.Red, System.Drawing.SystemColors.ControlDarkDark)
            Me._btnW.BackColor = IIf(lettersDIP.Contains("W"), System.Drawing.Color.Red, System.Drawing.SystemColors.ControlDarkDark)
            Me._btnX.BackColor = IIf(lettersDIP.Contains("X"), System.Drawing.Color.Red, System.Drawing.SystemColors.ControlDarkDark)
            Me._btnY.BackColor = IIf(lettersDIP.Contains("Y"), System.Drawing.Color.Red, System.Drawing.SystemColors.ControlDarkDark)
            Me._btnZ.BackColor = IIf(lettersDIP.Contains("Z"), System.Drawing.Color.Red, System.Drawing.SystemColors.ControlDarkDark)

            ' After each load a letter without variants can't be clicked, so _btnLETTER_Click only
            ' reloads letters that have rows.
            Me._btnA.Enabled = lettersDIP.Contains("A")
            Me._btnB.Enabled = lettersDIP.Contains("B")
            Me._btnC.Enabled = lettersDIP.Contains("C")
            Me._btnD.Enabled = lettersDIP.Contains("D")
            Me._btnE.Enabled = lettersDIP.Contains("E")
            Me._btnF.Enabled = lettersDIP.Contains("F")
            Me._btnG.Enabled = lettersDIP.Contains("G")
            Me._btnH.Enabled = lettersDIP.Contains("H")
            Me._btnI.Enabled = lettersDIP.Contains("I")
            Me._btnJ.Enabled = lettersDIP.Contains("J")
            Me._btnK.Enabled = lettersDIP.Contains("K")
            Me._btnL.Enabled = lettersDIP.Contains("L")
            Me._btnM.Enabled = lettersDIP.Contains("M")
            Me._btnN.Enabled = lettersDIP.Contains("N")
            Me._btnO.Enabled = lettersDIP.Contains("O")
            Me._btnP.Enabled = lettersDIP.Contains("P")
            Me._btnQ.Enabled = lettersDIP.Contains("Q")
            Me._btnR.Enabled = lettersDIP.Contains("R")
            Me._btnS.Enabled = lettersDIP.Contains("S")
            Me._btnT.Enabled = lettersDIP.Contains("T")
            Me._btnU.Enabled = lettersDIP.Contains("U")
            Me._btnV.Enabled = lettersDIP.Contains("V")
            Me._btnW.Enabled = lettersDIP.Contains("W")
            Me._btnX.Enabled = lettersDIP.Contains("X")
            Me._btnY.Enabled = lettersDIP.Contains("Y")
            Me._btnZ.Enabled = lettersDIP.Contains("Z")

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            ' Runs on success and on failure so the shared connection is released before the next
            ' reload opens it again.
            Call GestioneDB.KillConn(_conn)
            cmd = Nothing
        End Try
    End Sub

#End Region

#Region "Business"

    ''' <summary>
    ''' Returns the variant's name from SP_VARIANTI_GET_DENOMINAZIONE_BY_CODICE, or an empty string
    ''' when the output is DBNull or the call fails (the error is reported, not raised).
    ''' VisualizzaDescrizione hides any segment whose name comes back empty.
    ''' </summary>
    Private Function GetDenominazioneVariante(ByVal codiceVariante As String) As String
        Dim dblConn As New SqlClient.SqlConnection
        Dim denominazioneVariante As String = ""

        Try

            dblConn.ConnectionString = GestioneDB.CNS
            ' A new connection is opened for each call, so a description with n variants costs n
            ' round trips on every redraw.
            Call dblConn.Open()

            ' parametri x sp
            Dim param(1) As SqlParameter
            ' Sizes come from GetLunghezzaCampo: 16 for the code, 200 for the returned name.
            param(0) = GestioneDB.GetPar__IN("@codice", codiceVariante, SqlDbType.NChar, GetLunghezzaCampo(Tabelle.Varianti, "CODVARIANTE"))
            param(1) = GestioneDB.GetPar_OUT("@denominazione", "", SqlDbType.VarChar, GetLunghezzaCampo(Tabelle.Varianti, "DENOMINAZIONE"))

            ' esecuzione in transazione x sicurezza
            Dim tran As SqlClient.SqlTransaction = Nothing
            Dim sp_name As String = "SP_VARIANTI_GET_DENOMINAZIONE_BY_CODICE"
            Dim rowsAffected As Integer = 0
            GestioneDB.EseguiSPInTransazione(dblConn, tran, sp_name, param, rowsAffected)

            ' ritorno parametri di output
            If Not IsDBNull(param(1).Value) Then
                denominazioneVariante = param(1).Value
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            Call GestioneDB.KillConn(dblConn)
        End Try

        Return denominazioneVariante
    End Function

    ''' <summary>
    ''' Returns the price increase of a variant at a given position from
    ''' SP_VARIANTI_GET_VARIAZIONEPOS_BY_CODICE, or 0 on DBNull or error. The position is the
    ''' segment's index in the description (1 for the first variant), which is why removing a
    ''' segment makes the callers fetch again the amount of every later positive variant.
    ''' </summary>
    Private Function GetVariazionePositivaVariante(ByVal codiceVariante As String, ByVal posizioneVariante As Byte) As Decimal
        Dim dblConn As New SqlClient.SqlConnection
        Dim variazioneVariante As Decimal = 0

        Try

            dblConn.ConnectionString = GestioneDB.CNS
            Call dblConn.Open()

            ' parametri x sp
            Dim param(2) As SqlParameter
            param(0) = GestioneDB.GetPar__IN("@codice", codiceVariante, SqlDbType.NChar, GetLunghezzaCampo(Tabelle.Varianti, "CODVARIANTE"))
            ' Float output, converted to Decimal when returned.
            param(1) = GestioneDB.GetPar_OUT("@variazionePOS", 0, SqlDbType.Float)
            ' Sent as TinyInt, so the position must fit in 0-255.
            param(2) = GestioneDB.GetPar__IN("@posizione", posizioneVariante, SqlDbType.TinyInt)

            ' esecuzione in transazione x sicurezza
            Dim tran As SqlClient.SqlTransaction = Nothing
            Dim sp_name As String = "SP_VARIANTI_GET_VARIAZIONEPOS_BY_CODICE"
            Dim rowsAffected As Integer = 0
            GestioneDB.EseguiSPInTransazione(dblConn, tran, sp_name, param, rowsAffected)

            ' ritorno parametri di output
            If Not IsDBNull(param(1).Value) Then
                variazioneVariante = param(1).Value
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            Call GestioneDB.KillConn(dblConn)
        End Try

        Return variazioneVariante
    End Function

    ''' <summary>
    ''' Returns the price decrease of a variant, which unlike the increase takes no position; 0 on
    ''' DBNull or error.
    ''' </summary>
    Private Function GetVariazioneNegativaVariante(ByVal codiceVariante As String) As Decimal
        Dim dblConn As New SqlClient.SqlConnection
        Dim variazioneVariante As Decimal = 0

        Try

            dblConn.ConnectionString = GestioneDB.CNS
            Call dblConn.Open()

            ' parametri x sp
            Dim param(1) As SqlParameter
            param(0) = GestioneDB.GetPar__IN("@codice", codiceVariante, SqlDbType.NChar, GetLunghezzaCampo(Tabelle.Varianti, "CODVARIANTE"))
            param(1) = GestioneDB.GetPar_OUT("@variazioneNEG", 0, SqlDbType.Float)

            ' esecuzione in transazione x sicurezza
            Dim tran As SqlClient.SqlTransaction = Nothing
            Dim sp_name As String = "SP_VARIANTI_GET_VARIAZIONENEG_BY_CODICE"
            Dim rowsAffected As Integer = 0
            GestioneDB.EseguiSPInTransazione(dblConn, tran, sp_name, param, rowsAffected)

            ' ritorno parametri di output
            If Not IsDBNull(param(1).Value) Then
                variazioneVariante = param(1).Value
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode))
        Finally
            Call GestioneDB.KillConn(dblConn)
        End Try

        Return variazioneVariante
    End Function


    ''' <summary>
    ''' Decodes _descrizioneProdotto into the label: the base text without its first character, then
    ''' one indented line per variant with plus or minus marks, its name and, when not zero, its
    ''' amount.
    ''' </summary>
    Private Sub VisualizzaDescrizione()
        Try
            Dim txt As String
            ' A description without '§' splits into a single element, and only the base text is
            ' shown.
            Dim DIVIDE As String() = Me._descrizioneProdotto.Split("§")  ' Il carattere §

            txt = ""

            If Not IsNothing(DIVIDE) Then

                For idx As Integer = 0 To UBound(DIVIDE)

                    If idx = 0 Then

                        ' Mid from position 2 drops the first character of the base part.
                        txt = Mid(DIVIDE(0), 2)

                    Else

                        ' Characters 1-16 are the variant code, turned into a name by one database
                        ' call per segment.
                        Dim _denominazioneVariante As String = Me.GetDenominazioneVariante(Mid(DIVIDE(idx), 1, 16))
                        ' Character 18 is the level digit; it becomes negative when character 17
                        ' is '-'.
                        Dim _posizioneVariante As Integer = Mid(DIVIDE(idx), 18, 1)

                        If Mid(DIVIDE(idx), 17, 1) = "-" Then
                            _posizioneVariante = _posizioneVariante * -1
                        End If
                        ' Amount = chars 19-21 as whole units plus chars 22-23 as hundredths:
                        ' '00150' gives 1 + 0.50 = 1.50. Stored digits carry no sign, so the sign
                        ' is taken from the level.
                        Dim _variazioneVariante As Decimal = CDbl(Mid(DIVIDE(idx), 19, 3)) + (CDec(Mid(DIVIDE(idx), 22, 2)) / 100)

                        If _posizioneVariante < 0 Then
                            _variazioneVariante = _variazioneVariante * -1
                        End If

                        If _denominazioneVariante <> "" Then
                            Dim sVariazione As String

                            ' Level 2 with 3.00 shows '      ++ Name (+3.00 €)'; a zero amount
                            ' leaves out the bracket.
                            If _posizioneVariante > 0 Then '  esempio +
                                sVariazione = IIf(_variazioneVariante <> 0, " (+" & Format(_variazioneVariante, "0.00") & " €)", "")
                                txt = txt & vbCrLf & "      " & New String("+", _posizioneVariante) & " " & _denominazioneVariante & sVariazione
                            ElseIf _posizioneVariante = 0 Then
                                txt = txt & vbCrLf & "      " & _denominazioneVariante
                            Else                            '  esempio -
                                ' The amount was negated above, so Format gives '-1.50', and level
                                ' -1 shows '      - Name (-1.50 €)'.
                                sVariazione = IIf(_variazioneVariante <> 0, " (" & Format(_variazioneVariante, "0.00") & " €)", "")
                                txt = txt & vbCrLf & "      " & New String("-", -_posizioneVariante) & " " & _denominazioneVariante & sVariazione
                            End If

                        End If
                    End If
                Next
            End If
            ' If decoding throws, for example on a segment too short for its digits, this line is
            ' skipped: the label keeps its old text and the error is reported.
            Me._lblDescrizione.Text = txt

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The column clicked picks the action on that row's variant: 2 raises its level, 0 lowers it,
    ''' 1 adds or removes it, and other columns do nothing. After each edit the label is redrawn and
    ''' the receipt form receives the new description.
    ''' </summary>
    Private Sub _dgvVarianti_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgvVarianti.CellContentClick, _dgvVarianti.CellContentDoubleClick
        Try
            ' Header clicks arrive with RowIndex -1.
            If e.RowIndex < 0 Then Exit Sub
            ' The variant code is read from the column named Column5, wherever it sits in the
            ' grid.
            Dim _codVariante As String = Me._dgvVarianti.Rows(e.RowIndex).Cells("Column5").Value.TRIM
            Select Case e.ColumnIndex

                Case 2

                    Call Me.ModificaVarianti(_codVariante, True)
                    Call Me.VisualizzaDescrizione()
                    Call Me.SINCRONIZZA_SCONTRINO()

                Case 0

                    Call Me.ModificaVarianti(_codVariante, False)
                    Call Me.VisualizzaDescrizione()
                    Call Me.SINCRONIZZA_SCONTRINO()

                Case 1

                    Call Me.AggiungiRimuoviVarianti(_codVariante)
                    Call Me.VisualizzaDescrizione()
                    Call Me.SINCRONIZZA_SCONTRINO()

                Case Else

            End Select



        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Raises (aggiungi True) or lowers the level of one variant in _descrizioneProdotto, keeping
    ''' it in -3..+3 and recomputing its stored amount; a level that reaches 0 deletes the segment.
    ''' A variant not yet present is appended at +1 or -1.
    ''' </summary>
    Private Sub ModificaVarianti(ByVal codiceVariante As String, ByVal aggiungi As Boolean)
        Try
            Dim DIVIDE As String() = Me._descrizioneProdotto.Split("§")  ' Il carattere §
            Dim offset As Integer = -1

            If Not IsNothing(DIVIDE) Then
                ' The search starts at 1 because element 0 is the base text; codes are compared
                ' trimmed.
                For idx As Integer = 1 To UBound(DIVIDE)
                    If Mid(DIVIDE(idx), 1, 16).Trim = codiceVariante.Trim Then
                        offset = idx
                        Exit For
                    End If
                Next
            End If

            ' Not found: append a new segment at level +1 or -1 after the existing ones.
            If offset = -1 Then

                ' The decoding reads the code from the first 16 characters, so the code goes
                ' through UniformaStringa with width 16 before the sign is appended.
                Dim stringa As String = "§" + GestioneStringhe.UniformaStringa(codiceVariante.Trim, 16, True)

                If aggiungi Then
                    stringa = stringa & "+1"
                    ' The new segment's index is UBound+1, used as its position. Example: base
                    ' plus two variants gives UBound 2, so position 3; an increase of 1.50 is
                    ' stored as '00150'.
                    Dim modificatore As Decimal = Me.GetVariazionePositivaVariante(codiceVariante, UBound(DIVIDE) + 1)
                    ' Cents rounded to five digits; the decoding reads three whole-unit digits, so
                    ' amounts up to 999.99 fit the layout.
                    stringa = stringa & Format(Math.Round(modificatore * 100, 0), "00000")
                Else
                    stringa = stringa & "-1"
                    Dim modificatore As Decimal = Me.GetVariazioneNegativaVariante(codiceVariante)
                    stringa = stringa & Format(Math.Round(modificatore * 100, 0), "00000")
                End If

                Me._descrizioneProdotto = Me._descrizioneProdotto & stringa
                ' Leave here: the rest of the method edits a segment that already exists.
                Exit Sub
            End If

            ' Current signed level, e.g. '-2' gives -2, then moved by one in the chosen direction.
            Dim config As Integer = Mid(DIVIDE(offset), 18, 1)
            If Mid(DIVIDE(offset), 17, 1) = "-" Then
                config = config * -1
            End If

            If aggiungi Then
                config = config + 1
            Else
                config = config - 1
            End If

            ' Example: at +3, raising gives 4 and nothing changes; at -1, raising gives 0 and the
            ' variant is removed; at +1, lowering also gives 0 and removes it.
            Select Case config

                Case Is < -3
                    ' non modificare nulla, esci direttamente
                    Exit Sub

                ' Level -3..-1: rewrite the segment in place. config.ToString already carries the
                ' '-', and the amount is the decrease times the level count, e.g. 0.50 at -2
                ' stores '00100'.
                Case -3 To -1
                    ' modifica la variante negativamente
                    ' *************************
                    Dim stringa As String = GestioneStringhe.UniformaStringa(codiceVariante.Trim, 16, True)
                    stringa = stringa & config.ToString
                    Dim modificatore As Decimal = Me.GetVariazioneNegativaVariante(codiceVariante)
                    stringa = stringa & Format(Math.Round(modificatore * 100 * (-config), 0), "00000")
                    DIVIDE(offset) = stringa

                    ' Rejoin all elements with '§' so the edited segment keeps its place in the
                    ' order.
                    Me._descrizioneProdotto = DIVIDE(0)
                    For idx As Integer = 1 To UBound(DIVIDE)
                        Me._descrizioneProdotto = Me._descrizioneProdotto & "§" & DIVIDE(idx)
                    Next
                    ' *************************

                Case 0
                    ' devi togliere definitivamente quella variante
                    ' *************************
                    Me._descrizioneProdotto = DIVIDE(0)
                    ' Rebuild without the removed segment. Each later segment moves down one
                    ' place, so a positive one gets its amount fetched again for its new index
                    ' idx-1 and multiplied by its level; negative ones don't depend on position
                    ' and are copied unchanged.
                    For idx As Integer = 1 To UBound(DIVIDE)
                        Select Case idx

                            Case Is < offset
                                Me._descrizioneProdotto = Me._descrizioneProdotto & "§" & DIVIDE(idx)

                            Case offset
                                ' SKIP: stai eliminando questa variante

                            Case Is > offset

                                Dim codiceVarianteSeguente As String = Mid(DIVIDE(idx), 1, 16).Trim
                                ' Characters 17-18 read as a signed integer, e.g. '+2' gives 2 and
                                ' '-1' gives -1.
                                Dim param As Integer = Mid(DIVIDE(idx), 17, 2).Trim

                                If param > 0 Then
                                    Dim modificatore As Decimal = Me.GetVariazionePositivaVariante(codiceVarianteSeguente, idx - 1)
                                    ' Keeps the first 18 characters (code, sign, level) and
                                    ' replaces only the five amount digits.
                                    Me._descrizioneProdotto = Me._descrizioneProdotto & "§" & Mid(DIVIDE(idx), 1, 18) + Format(Math.Round(modificatore * 100 * param, 0), "00000")
                                Else
                                    Me._descrizioneProdotto = Me._descrizioneProdotto & "§" & DIVIDE(idx)
                                End If

                        End Select
                    Next
                    ' *************************

                Case 1 To 3
                    ' modifica la variante positivamente
                    ' *************************
                    Dim stringa As String = GestioneStringhe.UniformaStringa(codiceVariante.Trim, 16, True)
                    ' Level 1..3: the amount is the increase at this segment's current position
                    ' times the level, e.g. 1.00 at +3 stores '00300'.
                    stringa = stringa & "+" & config.ToString
                    Dim modificatore As Decimal = Me.GetVariazionePositivaVariante(codiceVariante, offset)
                    stringa = stringa & Format(Math.Round(modificatore * 100 * (config), 0), "00000")
                    DIVIDE(offset) = stringa

                    Me._descrizioneProdotto = DIVIDE(0)
                    For idx As Integer = 1 To UBound(DIVIDE)
                        Me._descrizioneProdotto = Me._descrizioneProdotto & "§" & DIVIDE(idx)
                    Next
                    ' *************************

                Case Is > 3
                    ' non modificare nulla, esci direttamente
                    Exit Sub

            End Select

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles a variant: appends it at +1 when absent, otherwise removes its segment whatever its
    ''' level, re-pricing later positive variants for their new positions in the same way
    ''' ModificaVarianti does when a level reaches 0.
    ''' </summary>
    Private Sub AggiungiRimuoviVarianti(ByVal codiceVariante As String)
        Try
            Dim DIVIDE As String() = Me._descrizioneProdotto.Split("§")  ' Il carattere §
            Dim offset As Integer = -1

            If Not IsNothing(DIVIDE) Then
                For idx As Integer = 1 To UBound(DIVIDE)
                    If Mid(DIVIDE(idx), 1, 16).Trim = codiceVariante.Trim Then
                        offset = idx
                        Exit For
                    End If
                Next
            End If

            If offset = -1 Then
                Dim stringa As String = "§" + GestioneStringhe.UniformaStringa(codiceVariante.Trim, 16, True)
                stringa = stringa & "+1"
                ' As in ModificaVarianti, the new segment's position is the next index after the
                ' last element.
                Dim modificatore As Decimal = Me.GetVariazionePositivaVariante(codiceVariante, UBound(DIVIDE) + 1)
                stringa = stringa & Format(Math.Round(modificatore * 100, 0), "00000")
                Me._descrizioneProdotto = Me._descrizioneProdotto & stringa
            Else
                Me._descrizioneProdotto = DIVIDE(0)
                For idx As Integer = 1 To UBound(DIVIDE)
                    Select Case idx

                        Case Is < offset
                            Me._descrizioneProdotto = Me._descrizioneProdotto & "§" & DIVIDE(idx)

                        Case offset
                            ' SKIP: stai eliminando questa variante

                        Case Is > offset

                            Dim codiceVarianteSeguente As String = Mid(DIVIDE(idx), 1, 16).Trim
                            Dim param As Integer = Mid(DIVIDE(idx), 17, 2).Trim

                            If param > 0 Then
                                Dim modificatore As Decimal = Me.GetVariazionePositivaVariante(codiceVarianteSeguente, idx - 1)
                                Me._descrizioneProdotto = Me._descrizioneProdotto & "§" & Mid(DIVIDE(idx), 1, 18) + Format(Math.Round(modificatore * 100 * param, 0), "00000")
                            Else
                                Me._descrizioneProdotto = Me._descrizioneProdotto & "§" & DIVIDE(idx)
                            End If

                    End Select
                Next
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Hands the current description back to the receipt form with False as the second argument; if
    ''' the caller is not an A012_Scontrino the cast fails, the error is reported and the receipt
    ''' keeps its old text.
    ''' </summary>
    Private Sub SINCRONIZZA_SCONTRINO()
        Try
            CType(Me._chiamante, A012_Scontrino).ImpostaDescrizioneArticoloCorrente(Me._descrizioneProdotto, False)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Inserimento a_fly"

    ''' <summary>
    ''' Enter with non-empty text inserts a new variant under that name, reloads the grid, selects
    ''' the new variant at +1 and syncs the receipt form.
    ''' </summary>
    Private Sub _txtInsertOnFly_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles _txtInsertOnFly.KeyUp
        Dim result As String
        Try
            If e.KeyCode = Keys.Enter AndAlso Me._txtInsertOnFly.Text.Trim <> "" Then

                ' verifica che non sia un doppione
                If Not IsNothing(Me._tbVarianti) Then
                    For idx As Integer = 0 To Me._tbVarianti.Rows.Count - 1
                        If Me._tbVarianti.Rows(idx)("DENOMINAZIONE").ToString.ToUpper = Me._txtInsertOnFly.Text.Trim.ToUpper Then
                            Call Msg.Info("Variante già presente", True, 0)
                            Exit Sub
                        End If
                    Next
                End If

                ' Returns the code generated by the database; a failure propagates to this
                ' handler's catch, so none of the steps below run.
                result = Me.InserisciEntitaNelDB(Me._txtInsertOnFly.Text.Trim, _codiceProdotto)

                Me._tbVarianti.Rows.Clear()
                ' Cleared first because Fill appends; the current filter is kept.
                Me.FillGrid(Me._filtraDA, Me._filtraA)

                ' The new code is not yet in the description, so ModificaVarianti appends it at
                ' level +1.
                Me.ModificaVarianti(result, True)
                Me.VisualizzaDescrizione()
                Me.SINCRONIZZA_SCONTRINO()

                Me._txtInsertOnFly.Text = ""

                ' Moving focus away also raises LostFocus, which clears the box again.
                Me._bnAnnulla.Focus()
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _txtInsertOnFly_LostFocus(sender As Object, e As System.EventArgs) Handles _txtInsertOnFly.LostFocus
        Try
            ' Text not confirmed with Enter is discarded once the box loses focus.
            Me._txtInsertOnFly.Text = ""
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Opens V014_CommonKeyboard modally on the insert box, then treats any text left in the box
    ''' like an Enter in _txtInsertOnFly_KeyUp: insert, reload, select at +1, redraw and sync.
    ''' </summary>
    Private Sub _btnKeyboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnKeyboard.Click
        Dim tastiera As V014_CommonKeyboard
        Dim result As String
        Try
            tastiera = New V014_CommonKeyboard(Me._chiamante, Nothing, 0, 0, Me._txtInsertOnFly.Text, "", Me._txtInsertOnFly, 0)
            With tastiera
                .ShowDialog()
                ' Disposed as soon as ShowDialog returns; the typed text is then read from
                ' _txtInsertOnFly, not from the dialog.
                .Dispose()
            End With

            If Me._txtInsertOnFly.Text.Trim <> "" Then

                result = Me.InserisciEntitaNelDB(Me._txtInsertOnFly.Text.Trim, _codiceProdotto)

                Me._tbVarianti.Rows.Clear()
                Me.FillGrid(Me._filtraDA, Me._filtraA)

                Me.ModificaVarianti(result, True)
                Me.VisualizzaDescrizione()
                Me.SINCRONIZZA_SCONTRINO()

                Me._txtInsertOnFly.Text = ""

                Me._bnAnnulla.Focus()
            End If
            tastiera = Nothing

            Me._bnAnnulla.Focus()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Public Function InserisciEntitaNelDB(ByVal denominazione As String, ByVal codiceProdotto As String) As String
        Dim resultCode As String = ""
        Dim dC As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Try
            ' conn
            dC.ConnectionString = GestioneDB.CNS

            Call dC.Open()

            ' parametri x sp
            Dim param(7) As SqlParameter
            ' Both keys come from AppParameters, upper-cased and sent as 3-character values.
            param(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            param(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            param(2) = GestioneDB.GetPar_OUT("@codiceVariante", "", SqlDbType.NChar, GetLunghezzaCampo(Tabelle.Varianti, "CODVARIANTE"))
            param(3) = GestioneDB.GetPar__IN("@DENOMINAZIONE", denominazione, SqlDbType.VarChar, GetLunghezzaCampo(Tabelle.Varianti, "DENOMINAZIONE"))
            ' The current operator's code and the current time are stored with the new row, which
            ' is marked not deleted.
            param(4) = GestioneDB.GetPar__IN("@UTENTE", Operatore._codice, SqlDbType.NChar, GetLunghezzaCampo(Tabelle.Varianti, "UTENTE"))
            param(5) = GestioneDB.GetPar__IN("@DATAULTIMOAGGIORNAMENTO", Date.Now, SqlDbType.SmallDateTime)
            param(6) = GestioneDB.GetPar__IN("@ELIMINATO", 0, SqlDbType.Bit)

            param(7) = GestioneDB.GetPar__IN("@codiceProdotto", codiceProdotto, SqlDbType.NChar, GetLunghezzaCampo(Tabelle.Prodotti, "CODPRODOTTO"))

            ' esecuzione in transazione x sicurezza
            Dim tran As SqlClient.SqlTransaction = Nothing
            Dim sp_name As String = "SP_VARIANTI_INSERT_ONFLY"
            Dim rowsAffected As Integer = 0
            GestioneDB.EseguiSPInTransazione(dC, tran, sp_name, param, rowsAffected)
            ' Trimmed here; ModificaVarianti pads it back to 16 characters when it writes the new
            ' segment.
            resultCode = param(2).Value.ToString.Trim

        Catch ex As Exception
            Throw ex
        Finally
            Call GestioneDB.KillConn(dC)
        End Try

        Return resultCode
    End Function

  
#End Region

#Region "Filtering Button"

    ''' <summary>
    ''' Group buttons set a range, A-I here, J-Q and R-Z in the next two handlers, matching the
    ''' green, white and red colours given to the letter buttons.
    ''' </summary>
    Private Sub _btn1G_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btn1G.Click
        Try
            Me._filtraDA = "A"
            Me._filtraA = "I"

            Me._tbVarianti.Rows.Clear()
            Me.FillGrid(Me._filtraDA, Me._filtraA)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btn2G_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btn2G.Click
        Try
            Me._filtraDA = "J"
            Me._filtraA = "Q"

            Me._tbVarianti.Rows.Clear()
            Me.FillGrid(Me._filtraDA, Me._filtraA)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btn3G_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btn3G.Click
        Try
            Me._filtraDA = "R"
            Me._filtraA = "Z"

            Me._tbVarianti.Rows.Clear()
            Me.FillGrid(Me._filtraDA, Me._filtraA)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by all letter buttons. The letter is character 5 of the button's name, e.g. '_btnK'
    ''' gives 'K', and is used as both ends of the range.
    ''' </summary>
    Private Sub _btnLETTER_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnN.Click, _btnO.Click, _btnP.Click, _btnQ.Click, _btnR.Click, _btnW.Click, _btnV.Click, _btnU.Click, _btnT.Click, _btnS.Click, _btnZ.Click, _btnY.Click, _btnX.Click, _btnM.Click, _btnL.Click, _btnK.Click, _btnJ.Click, _btnI.Click, _btnH.Click, _btnG.Click, _btnF.Click, _btnE.Click, _btnD.Click, _btnC.Click, _btnB.Click, _btnA.Click
        Try
            Dim lettera As String = Mid(CType(sender, System.Windows.Forms.Button).Name, 5, 1)

            Me._filtraDA = lettera
            Me._filtraA = lettera

            Me._tbVarianti.Rows.Clear()
            Me.FillGrid(Me._filtraDA, Me._filtraA)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

End Class
