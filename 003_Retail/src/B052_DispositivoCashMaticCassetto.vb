' The form shows how many of each coin and note a cash device reports, plus their total, by
' trading files in the folder held in _VG_CASHMATIC_path. The constructor sizes and places the
' form, builds the rescaler, deletes any leftover checklevels.txt, fills the table of face values
' and starts the timer. Each timer tick runs one step of a two-step cycle kept in a static byte.
' Step 0 deletes levels.xml and writes checklevels.txt. Step 1 waits for a new levels.xml, parses
' it into DettaglioEmissione and updates the labels. Closing the form disposes the rescaler and
' runs F_Application.Clean_GC.
Imports System.Xml
Imports Retail.Libreria_Impostazioni
Imports System.IO
Public Class B052_DispositivoCashMaticCassetto

    ''' <summary>
    ''' Built in the constructor after size, font and MDI parent are set, then disposed and cleared
    ''' in Me_FormClosed, so it exists only while the form is open.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "B052_DispositivoCashMaticCassetto"
    Private Const MSGPREFX As String = "????"
    ''' <summary>
    ''' When set, the form becomes an MDI child placed at 0,0. When Nothing, the form is centred on
    ''' a 1024x768 area and the MDI offsets are forced to zero.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing

    ''' <summary>
    ''' These offsets are added to the global title height and border width handed to the rescaler,
    ''' so a child form can account for the container's own frame.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0D
    Private _offsetMDIY As Decimal = 0D
    ''' <summary>
    ''' InitializeComponent must run first, because the sizing, the rescaler and the label updates
    ''' all use controls it creates.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            Dim mX As Integer
            Dim mY As Integer

            ' *** dim e load della form
            Dim FWidth As Integer = 632
            Dim FHeight As Integer = 611

            ' Centres the 632x611 form on a 1024x768 reference: (1024-632)/2 = 196, and
            ' (768-611)/2 = 78.5, which the implicit Integer conversion rounds to the even value
            ' 78.
            mX = (1024 - FWidth) / 2
            mY = (768 - FHeight) / 2
            With Me
                .Width = FWidth
                .Height = FHeight
                ' The font is rebuilt at 8.25 points, keeping its family and style, before the
                ' rescaler below is constructed from the form.
                .Font = New System.Drawing.Font(.Font.FontFamily, CSng(8.25D), .Font.Style)
                If Not IsNothing(_contenitoreMDI) Then ' se maschera figlia
                    .Location = New System.Drawing.Point(0, 0)
                Else ' se maschera contenitore
                    .Location = New System.Drawing.Point(mX, mY)
                End If
            End With

            ' inizializzazioni particolari per le form MDI-Figlie
            If Not IsNothing(Me._contenitoreMDI) Then
                ' ** verifico se la form è figlia.
                Me.MdiParent = Me._contenitoreMDI
            Else
                ' se contenitore questi parametri non servono.
                Me._offsetMDIX = 0
                ' With no container, the rescaler that follows gets only the global title and
                ' border sizes, with no extra MDI offset.
                Me._offsetMDIY = 0
            End If

            '1. First of all setting the form via code
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX _
                                       , _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, FWidth, FHeight)

            CaricaImmagini()
            CaricaTesti()

            ' A request file left from an earlier session would keep step 0 of the timer waiting.
            ' Deleting it here lets the first tick write a fresh request.
            If IO.File.Exists(_VG_CASHMATIC_path & "checklevels.txt") Then
                IO.File.Delete(_VG_CASHMATIC_path & "checklevels.txt")
            End If

            ' Face values in cents for the 15 slots. The index order matches the Select Case
            ' mapping in AggiornaDatiCassettoMedianteXML and the label assignments, for example
            ' index 6 = 100 cents (1 euro) and index 14 = 50000 cents (500 euro).
            DettaglioEmissione(0).TaglioInCentesimi = 1
            DettaglioEmissione(1).TaglioInCentesimi = 2
            DettaglioEmissione(2).TaglioInCentesimi = 5
            DettaglioEmissione(3).TaglioInCentesimi = 10
            DettaglioEmissione(4).TaglioInCentesimi = 20
            DettaglioEmissione(5).TaglioInCentesimi = 50
            DettaglioEmissione(6).TaglioInCentesimi = 1 * 100
            DettaglioEmissione(7).TaglioInCentesimi = 2 * 100
            DettaglioEmissione(8).TaglioInCentesimi = 5 * 100
            DettaglioEmissione(9).TaglioInCentesimi = 10 * 100
            DettaglioEmissione(10).TaglioInCentesimi = 20 * 100
            DettaglioEmissione(11).TaglioInCentesimi = 50 * 100
            DettaglioEmissione(12).TaglioInCentesimi = 100 * 100
            DettaglioEmissione(13).TaglioInCentesimi = 200 * 100
            DettaglioEmissione(14).TaglioInCentesimi = 500 * 100


            ' The timer is enabled last, so its first tick finds the face-value table filled and
            ' no request file pending.
            _tmrAggiornamento.Enabled = True


        Catch ex As Exception

            ' A failure anywhere above is reported through Msg.Err, and the form may be left only
            ' partly initialised, for example with no rescaler or a stopped timer.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region " Sub and Functions "
    Private Sub CaricaImmagini()
        Try
            ' accede alle proprietà della generica form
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
#End Region
    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        Try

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
    ''' The rescaler is disposed first. A False result from F_Application.Clean_GC is then turned
    ''' into an exception, so it is reported through the same Msg.Err path as any other closing
    ''' error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            '5.Disposing of the form
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' *** since all controls have been disposed in the rescaleForm Class
            ' *** it will be possible to clean up the form object.
            If Not F_Application.Clean_GC Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Two-step file handshake: step 0 requests a reading and step 1 consumes the answer. A step
    ''' advances only when its condition is met, so a tick with nothing to do leaves the step
    ''' unchanged.
    ''' </summary>
    Private Sub _tmrAggiornamento_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _tmrAggiornamento.Tick
        Try
            ' A Static local keeps its value between ticks of this form instance, so the cycle
            ' resumes where it left off.
            Static cmdColore As Byte = 0
            Dim avanza As Boolean = False

            Select Case cmdColore

                Case 0
                    ' While checklevels.txt still exists the request is treated as pending, and
                    ' step 0 does nothing until the file is gone.
                    If Not System.IO.File.Exists(_VG_CASHMATIC_path & "checklevels.txt") Then
                        ' The previous answer is removed so step 1 waits for the new one.
                        If System.IO.File.Exists(_VG_CASHMATIC_path & "levels.xml") Then
                            System.IO.File.Delete(_VG_CASHMATIC_path & "levels.xml")
                        End If
                        ' Only the presence of this file is tested in this code. The text written
                        ' into it is not read back here.
                        System.IO.File.WriteAllText(_VG_CASHMATIC_path & "checklevels.txt", "Controllo Livelli")
                        avanza = True

                    End If


                ' If levels.xml cannot be read or parsed, the exception reaches the empty Catch
                ' below and avanza stays False. The same file is then retried on the next tick.
                Case 1
                    If File.Exists(_VG_CASHMATIC_path & "levels.xml") Then
                        Dim testoxml As String = ""
                        ' The Using block closes the file before parsing starts, so levels.xml is
                        ' not held open while the labels are updated.
                        Using reader As StreamReader = New StreamReader(_VG_CASHMATIC_path & "levels.xml")
                            testoxml = reader.ReadToEnd
                        End Using
                        AggiornaDatiCassettoMedianteXML(testoxml)
                        Me.Refresh()

                        avanza = True
                    End If

            End Select

            ' The step cycles 0 → 1 → 0, so each reading is followed by a new request on a later
            ' tick.
            If avanza Then
                cmdColore += 1
                If cmdColore = 2 Then cmdColore = 0
            End If

        Catch ex As Exception
        End Try
    End Sub

#Region "Lettura Livelli Cashmatic"
    ''' <summary>
    ''' One slot per denomination: its face value in cents, and the count last read from the device.
    ''' </summary>
    Private Structure TaglioQta
        Public TaglioInCentesimi As Integer
        Public QuantitaTaglio As Integer
    End Structure
    ''' <summary>
    ''' VB array bounds are inclusive, so (14) gives 15 slots, indexes 0 to 14, one per denomination
    ''' from 1 cent to 500 euro.
    ''' </summary>
    Private DettaglioEmissione(14) As TaglioQta
    ''' <summary>
    ''' Running total in cents, rebuilt from the slots after each parse.
    ''' </summary>
    Private _TotInC As Decimal = 0
    ''' <summary>
    ''' The counts are rebuilt from scratch on each call. Children of every coins, notes and stacker
    ''' element add to the slot chosen by their first attribute, and then the total and the 15
    ''' labels are refreshed. An exception from any part is rethrown to the caller.
    ''' </summary>
    Private Sub AggiornaDatiCassettoMedianteXML(ByVal stringaXML As String)
        Try

            ' Counts are zeroed first, so the totals come only from this document and never build
            ' up across readings.
            For indexStructure As Integer = 0 To 14 Step 1

                DettaglioEmissione(indexStructure).QuantitaTaglio = 0
            Next indexStructure

            Dim oXmlDoc As XmlDocument
            oXmlDoc = New XmlDocument
            ' With no resolver, LoadXml does not fetch external DTDs or entities that the file
            ' references.
            oXmlDoc.XmlResolver = Nothing
            ' Malformed XML makes LoadXml throw. The counts have already been zeroed, but the
            ' labels keep their previous text because the update below is skipped.
            oXmlDoc.LoadXml(stringaXML)
            If Not IsNothing(oXmlDoc) Then
                ' "//coins" matches coins elements at any depth, and each of their child nodes is
                ' read as one denomination.
                Dim coinNodes As XmlNodeList = oXmlDoc.SelectNodes("//coins")
                For Each parentcoinNode As XmlNode In coinNodes
                    If Not IsNothing(parentcoinNode.ChildNodes) Then
                        For Each childcoinsnode As XmlNode In parentcoinNode.ChildNodes

                            ' The first attribute, whatever its name, is taken as the value in
                            ' cents. For example, a child with attribute 200 and text 3 adds 3 to
                            ' slot 7 (2 euro). Values not in the list are ignored, and non-numeric
                            ' text makes CInt throw, which aborts the whole update.
                            Select Case CInt(childcoinsnode.Attributes(0).Value)
                                Case 1 ' c1
                                    DettaglioEmissione(0).QuantitaTaglio += CInt(childcoinsnode.InnerText)
                                Case 2 ' c2
                                    DettaglioEmissione(1).QuantitaTaglio += CInt(childcoinsnode.InnerText)
                                Case 5 ' c5
                                    DettaglioEmissione(2).QuantitaTaglio += CInt(childcoinsnode.InnerText)
                                Case 10 ' c10
                                    DettaglioEmissione(3).QuantitaTaglio += CInt(childcoinsnode.InnerText)
                                Case 20 ' c20
                                    DettaglioEmissione(4).QuantitaTaglio += CInt(childcoinsnode.InnerText)
                                Case 50 ' c50
                                    DettaglioEmissione(5).QuantitaTaglio += CInt(childcoinsnode.InnerText)
                                Case 100 ' c100  -->>  (corrisponde ad 1 euro)
                                    DettaglioEmissione(6).QuantitaTaglio += CInt(childcoinsnode.InnerText)
                                Case 200 ' c200 --< (uguale a 2€)
                                    DettaglioEmissione(7).QuantitaTaglio += CInt(childcoinsnode.InnerText)
                                Case 500 ' c500 --< (uguale a 5€)
                                    DettaglioEmissione(8).QuantitaTaglio += CInt(childcoinsnode.InnerText)
                                Case 1000 ' c1000 --< (uguale a 10€)
                                    DettaglioEmissione(9).QuantitaTaglio += CInt(childcoinsnode.InnerText)
                                Case 2000 ' c2000 --< (uguale a 20€)
                                    DettaglioEmissione(10).QuantitaTaglio += CInt(childcoinsnode.InnerText)
                                Case 5000 ' c5000 --< (uguale a 50€)
                                    DettaglioEmissione(11).QuantitaTaglio += CInt(childcoinsnode.InnerText)
                                Case 10000 ' c10000 --< (uguale a 100€)
                                    DettaglioEmissione(12).QuantitaTaglio += CInt(childcoinsnode.InnerText)
                                Case 20000 ' c20000 --< (uguale a 200€)
                                    DettaglioEmissione(13).QuantitaTaglio += CInt(childcoinsnode.InnerText)
                                Case 50000 ' c50000 --< (uguale a 500€)
                                    DettaglioEmissione(14).QuantitaTaglio += CInt(childcoinsnode.InnerText)
                            End Select

                        Next childcoinsnode
                    End If
                Next parentcoinNode

                ' Notes use the same cents-to-slot mapping, so a note and a coin of the same face
                ' value add into the same slot.
                Dim noteNodes As XmlNodeList = oXmlDoc.SelectNodes("//notes")
                For Each parentNoteNode As XmlNode In noteNodes
                    If Not IsNothing(parentNoteNode.ChildNodes) Then

                        For Each childNoteNode As XmlNode In parentNoteNode.ChildNodes

                            Select Case CInt(childNoteNode.Attributes(0).Value)
                                Case 1 ' c1
                                    DettaglioEmissione(0).QuantitaTaglio += CInt(childNoteNode.InnerText)
                                Case 2 ' c2
                                    DettaglioEmissione(1).QuantitaTaglio += CInt(childNoteNode.InnerText)
                                Case 5 ' c5
                                    DettaglioEmissione(2).QuantitaTaglio += CInt(childNoteNode.InnerText)
                                Case 10 ' c10
                                    DettaglioEmissione(3).QuantitaTaglio += CInt(childNoteNode.InnerText)
                                Case 20 ' c20
                                    DettaglioEmissione(4).QuantitaTaglio += CInt(childNoteNode.InnerText)
                                Case 50 ' c50
                                    DettaglioEmissione(5).QuantitaTaglio += CInt(childNoteNode.InnerText)
                                Case 100 ' c100  -->>  (corrisponde ad 1 euro)
                                    DettaglioEmissione(6).QuantitaTaglio += CInt(childNoteNode.InnerText)
                                Case 200 ' c200 --< (uguale a 2€)
                                    DettaglioEmissione(7).QuantitaTaglio += CInt(childNoteNode.InnerText)
                                Case 500 ' c500 --< (uguale a 5€)
                                    DettaglioEmissione(8).QuantitaTaglio += CInt(childNoteNode.InnerText)
                                Case 1000 ' c1000 --< (uguale a 10€)
                                    DettaglioEmissione(9).QuantitaTaglio += CInt(childNoteNode.InnerText)
                                Case 2000 ' c2000 --< (uguale a 20€)
                                    DettaglioEmissione(10).QuantitaTaglio += CInt(childNoteNode.InnerText)
                                Case 5000 ' c5000 --< (uguale a 50€)
                                    DettaglioEmissione(11).QuantitaTaglio += CInt(childNoteNode.InnerText)
                                Case 10000 ' c10000 --< (uguale a 100€)
                                    DettaglioEmissione(12).QuantitaTaglio += CInt(childNoteNode.InnerText)
                                Case 20000 ' c20000 --< (uguale a 200€)
                                    DettaglioEmissione(13).QuantitaTaglio += CInt(childNoteNode.InnerText)
                                Case 50000 ' c50000 --< (uguale a 500€)
                                    DettaglioEmissione(14).QuantitaTaglio += CInt(childNoteNode.InnerText)
                            End Select

                        Next childNoteNode

                    End If
                Next parentNoteNode
                ' Stacker counts are added on top of the earlier sections. For example, notes with
                ' 4 of value 5000 and a stacker with 6 of value 5000 leave slot 11 at 10.
                Dim stackerNodes As XmlNodeList = oXmlDoc.SelectNodes("//stacker")
                For Each parentstackerNode As XmlNode In stackerNodes
                    If Not IsNothing(parentstackerNode.ChildNodes) Then
                        For Each childstackerNode As XmlNode In parentstackerNode.ChildNodes
                            Select Case CInt(childstackerNode.Attributes(0).Value)
                                Case 1 ' c1
                                    DettaglioEmissione(0).QuantitaTaglio += CInt(childstackerNode.InnerText)
                                Case 2 ' c2
                                    DettaglioEmissione(1).QuantitaTaglio += CInt(childstackerNode.InnerText)
                                Case 5 ' c5
                                    DettaglioEmissione(2).QuantitaTaglio += CInt(childstackerNode.InnerText)
                                Case 10 ' c10
                                    DettaglioEmissione(3).QuantitaTaglio += CInt(childstackerNode.InnerText)
                                Case 20 ' c20
                                    DettaglioEmissione(4).QuantitaTaglio += CInt(childstackerNode.InnerText)
                                Case 50 ' c50
                                    DettaglioEmissione(5).QuantitaTaglio += CInt(childstackerNode.InnerText)
                                Case 100 ' c100  -->>  (corrisponde ad 1 euro)
                                    DettaglioEmissione(6).QuantitaTaglio += CInt(childstackerNode.InnerText)
                                Case 200 ' c200 --< (uguale a 2€)
                                    DettaglioEmissione(7).QuantitaTaglio += CInt(childstackerNode.InnerText)
                                Case 500 ' c500 --< (uguale a 5€)
                                    DettaglioEmissione(8).QuantitaTaglio += CInt(childstackerNode.InnerText)
                                Case 1000 ' c1000 --< (uguale a 10€)
                                    DettaglioEmissione(9).QuantitaTaglio += CInt(childstackerNode.InnerText)
                                Case 2000 ' c2000 --< (uguale a 20€)
                                    DettaglioEmissione(10).QuantitaTaglio += CInt(childstackerNode.InnerText)
                                Case 5000 ' c5000 --< (uguale a 50€)
                                    DettaglioEmissione(11).QuantitaTaglio += CInt(childstackerNode.InnerText)
                                Case 10000 ' c10000 --< (uguale a 100€)
                                    DettaglioEmissione(12).QuantitaTaglio += CInt(childstackerNode.InnerText)
                                Case 20000 ' c20000 --< (uguale a 200€)
                                    DettaglioEmissione(13).QuantitaTaglio += CInt(childstackerNode.InnerText)
                                Case 50000 ' c50000 --< (uguale a 500€)
                                    DettaglioEmissione(14).QuantitaTaglio += CInt(childstackerNode.InnerText)
                            End Select

                        Next childstackerNode
                    End If
                Next parentstackerNode
            End If

            oXmlDoc = Nothing

            With Me
                ' The total is the sum of cents × count over all slots. For example, 3 × 200 + 10
                ' × 5000 = 50600 cents, shown as 506.00, with the decimal separator taken from the
                ' current culture.
                ._TotInC = 0
                For i As Integer = 0 To 14 Step 1
                    ._TotInC += .DettaglioEmissione(i).TaglioInCentesimi * .DettaglioEmissione(i).QuantitaTaglio
                Next
                ._lblTotale.Text = Format(._TotInC / 100, "0.00")
                ' Each label shows the count with an "x" prefix. It is written from the slot
                ' index, so the index order here must match the face-value table built in the
                ' constructor.
                ._lbl_1C.Text = "x" & .DettaglioEmissione(0).QuantitaTaglio.ToString
                ._lbl_2C.Text = "x" & .DettaglioEmissione(1).QuantitaTaglio.ToString
                ._lbl_5C.Text = "x" & .DettaglioEmissione(2).QuantitaTaglio.ToString
                ._lbl_10C.Text = "x" & .DettaglioEmissione(3).QuantitaTaglio.ToString
                ._lbl_20C.Text = "x" & .DettaglioEmissione(4).QuantitaTaglio.ToString
                ._lbl_50C.Text = "x" & .DettaglioEmissione(5).QuantitaTaglio.ToString
                ._lbl_1E.Text = "x" & .DettaglioEmissione(6).QuantitaTaglio.ToString
                ._lbl_2E.Text = "x" & .DettaglioEmissione(7).QuantitaTaglio.ToString
                ._lbl_5E.Text = "x" & .DettaglioEmissione(8).QuantitaTaglio.ToString
                ._lbl_10E.Text = "x" & .DettaglioEmissione(9).QuantitaTaglio.ToString
                ._lbl_20E.Text = "x" & .DettaglioEmissione(10).QuantitaTaglio.ToString
                ._lbl_50E.Text = "x" & .DettaglioEmissione(11).QuantitaTaglio.ToString
                ._lbl_100E.Text = "x" & .DettaglioEmissione(12).QuantitaTaglio.ToString
                ._lbl_200E.Text = "x" & .DettaglioEmissione(13).QuantitaTaglio.ToString
                ._lbl_500E.Text = "x" & .DettaglioEmissione(14).QuantitaTaglio.ToString
            End With

        Catch ex As Exception
            ' Rethrowing keeps the original stack. When the caller is the timer tick, the
            ' exception is dropped there and the reading is retried on the next tick.
            Throw
        End Try
    End Sub

#End Region
End Class
