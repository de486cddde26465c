' Shows a cash recycler's per-denomination stock, its low and high limits and its inhibit states,
' and lets an authorised operator change them, pay out an amount or take one in, all through
' Libreria_Impostazioni._ClassCashKeeper. Denominations are in cents, from 2 to 50000: coins are 2
' to 200 and notes are 500 to 50000. Labels are named "_lbl_NNNNN_ROLE", and the click handlers
' read the denomination and the sibling label from that name. Handlers that change limits or
' states call ControlloMinimiMassimiStato and then ControlloAggiornamentoLivelli, because the
' stock colours are worked out from the MIN and MAX labels. Payout, intake and the cents reset
' refresh only the stock. Each device call stores its outcome in RES and logs it through
' AgglsbEventi.
Partial Public Class B064_DispositivoCustomCashKeeper
    Inherits System.Windows.Forms.Form

#Region "Funzioni Specifiche del Dispositivo"

    ''' <summary>
    ''' Reads the stock of each denomination, the cash box content and the rounding-cents counter,
    ''' then fills the value labels and the money totals. Every total is kept in cents and divided
    ''' by 100 only for display. Each failed device read stops the refresh there, so the labels
    ''' after that point keep their earlier text. Exceptions are passed on to the caller.
    ''' </summary>
    Private Sub ControlloAggiornamentoLivelli()
        Try
            Dim QntStr As String = ""

            'ARRAY PER SUDDIVIDERE I VALORI DALLA VIRGOLA
            Dim QntArr() As String
            ' These accumulators are in cents. Notes, coins and the cash box are kept apart so
            ' each gets its own total label.
            Dim TotalBanconoteRes As Integer = 0
            Dim TotalMoneteRes As Integer = 0
            Dim TotalCassettoRes As Integer = 0


            ' The list sets the order of the reply: indexes 0 to 6 are the coins and 7 to 13 are
            ' the notes. The assignments below depend on this order.
            RES = Libreria_Impostazioni._ClassCashKeeper.GetCurrentLevel("2,5,10,20,50,100,200,500,1000,2000,5000,10000,20000,50000", QntStr)

            AgglsbEventi("ESITO GET LEVELS: " & RES.ToString)
            If RES = False Then
                Exit Sub
            End If

            QntArr = QntStr.Split(",")
            ' Each count is shown as it was received, added to its total as count × face value in
            ' cents, and then coloured against its limits. For example, a reply of "3" at index 7
            ' adds 3 × 500 = 1500 cents to the notes total.
            _lbl_00002_VALORE.Text = QntArr(0) : TotalMoneteRes = TotalMoneteRes + (CInt(QntArr(0)) * 2)
            ' The colouring reads the MIN and MAX label text, so the limits need to have been
            ' loaded by ControlloMinimiMassimiStato first.
            _lbl_VALORE_REFRESHCOLOR(_lbl_00002_VALORE, _lbl_00002_MIN.Text, _lbl_00002_MAX.Text)
            _lbl_00005_VALORE.Text = QntArr(1) : TotalMoneteRes = TotalMoneteRes + (CInt(QntArr(1)) * 5)
            _lbl_VALORE_REFRESHCOLOR(_lbl_00005_VALORE, _lbl_00005_MIN.Text, _lbl_00005_MAX.Text)
            _lbl_00010_VALORE.Text = QntArr(2) : TotalMoneteRes = TotalMoneteRes + (CInt(QntArr(2)) * 10)
            _lbl_VALORE_REFRESHCOLOR(_lbl_00010_VALORE, _lbl_00010_MIN.Text, _lbl_00010_MAX.Text)
            _lbl_00020_VALORE.Text = QntArr(3) : TotalMoneteRes = TotalMoneteRes + (CInt(QntArr(3)) * 20)
            _lbl_VALORE_REFRESHCOLOR(_lbl_00020_VALORE, _lbl_00020_MIN.Text, _lbl_00020_MAX.Text)
            _lbl_00050_VALORE.Text = QntArr(4) : TotalMoneteRes = TotalMoneteRes + (CInt(QntArr(4)) * 50)
            _lbl_VALORE_REFRESHCOLOR(_lbl_00050_VALORE, _lbl_00050_MIN.Text, _lbl_00050_MAX.Text)
            _lbl_00100_VALORE.Text = QntArr(5) : TotalMoneteRes = TotalMoneteRes + (CInt(QntArr(5)) * 100)
            _lbl_VALORE_REFRESHCOLOR(_lbl_00100_VALORE, _lbl_00100_MIN.Text, _lbl_00100_MAX.Text)
            _lbl_00200_VALORE.Text = QntArr(6) : TotalMoneteRes = TotalMoneteRes + (CInt(QntArr(6)) * 200)
            _lbl_VALORE_REFRESHCOLOR(_lbl_00200_VALORE, _lbl_00200_MIN.Text, _lbl_00200_MAX.Text)
            _lbl_00500_VALORE.Text = QntArr(7) : TotalBanconoteRes = TotalBanconoteRes + (CInt(QntArr(7)) * 500)
            _lbl_VALORE_REFRESHCOLOR(_lbl_00500_VALORE, _lbl_00500_MIN.Text, _lbl_00500_MAX.Text)
            _lbl_01000_VALORE.Text = QntArr(8) : TotalBanconoteRes = TotalBanconoteRes + (CInt(QntArr(8)) * 1000)
            _lbl_VALORE_REFRESHCOLOR(_lbl_01000_VALORE, _lbl_01000_MIN.Text, _lbl_01000_MAX.Text)
            _lbl_02000_VALORE.Text = QntArr(9) : TotalBanconoteRes = TotalBanconoteRes + (CInt(QntArr(9)) * 2000)
            _lbl_VALORE_REFRESHCOLOR(_lbl_02000_VALORE, _lbl_02000_MIN.Text, _lbl_02000_MAX.Text)
            _lbl_05000_VALORE.Text = QntArr(10) : TotalBanconoteRes = TotalBanconoteRes + (CInt(QntArr(10)) * 5000)
            _lbl_VALORE_REFRESHCOLOR(_lbl_05000_VALORE, _lbl_05000_MIN.Text, _lbl_05000_MAX.Text)
            _lbl_10000_VALORE.Text = QntArr(11) : TotalBanconoteRes = TotalBanconoteRes + (CInt(QntArr(11)) * 10000)
            _lbl_VALORE_REFRESHCOLOR(_lbl_10000_VALORE, _lbl_10000_MIN.Text, _lbl_10000_MAX.Text)
            _lbl_20000_VALORE.Text = QntArr(12) : TotalBanconoteRes = TotalBanconoteRes + (CInt(QntArr(12)) * 20000)
            _lbl_VALORE_REFRESHCOLOR(_lbl_20000_VALORE, _lbl_20000_MIN.Text, _lbl_20000_MAX.Text)
            _lbl_50000_VALORE.Text = QntArr(13) : TotalBanconoteRes = TotalBanconoteRes + (CInt(QntArr(13)) * 50000)
            _lbl_VALORE_REFRESHCOLOR(_lbl_50000_VALORE, _lbl_50000_MIN.Text, _lbl_50000_MAX.Text)

            'CONTEGGIO VALORI NEL CASSETTO
            Dim ValoriCassetto() As String
            Dim QntCassetto() As String
            Dim InfoStrCassetto As String = ""
            Dim ValoriStrCassetto As String = ""
            Dim QntStrCassetto As String = ""


            ' The cash box is read as two parallel comma lists, one of face values and one of
            ' quantities, joined by position.
            RES = Libreria_Impostazioni._ClassCashKeeper.GetCashBoxLevel(InfoStrCassetto, ValoriStrCassetto, QntStrCassetto)

            AgglsbEventi("ESITO GET CASHBOX: " & RES.ToString)
            If RES = False Then
                Exit Sub
            End If

            ValoriCassetto = ValoriStrCassetto.Split(",")
            QntCassetto = QntStrCassetto.Split(",")


            Dim iCont As Integer = 0
            ' The loop runs over the values list and indexes the quantity list with the same
            ' position. A blank quantity is skipped, so an empty slot adds nothing. For example,
            ' values "500,1000" with quantities "2,1" give 2 × 500 + 1 × 1000 = 2000 cents, shown
            ' as 20.
            For iCont = 0 To UBound(ValoriCassetto)
                If (QntCassetto(iCont).Trim() <> "") Then
                    TotalCassettoRes = TotalCassettoRes + (CInt(QntCassetto(iCont)) * CInt(ValoriCassetto(iCont)))
                End If
            Next

            _lblTotBanconote.Text = GestioneMatematica.stdFRM((TotalBanconoteRes / 100))
            _lblTotMonete.Text = GestioneMatematica.stdFRM((TotalMoneteRes / 100))
            _lblTotCassetto.Text = GestioneMatematica.stdFRM((TotalCassettoRes / 100))

            ' The grand total is the sum of the three cent totals, divided by 100 once.
            _lblTotale.Text = GestioneMatematica.stdFRM(((TotalBanconoteRes + TotalMoneteRes + TotalCassettoRes) / 100))


            'CONTEGGIO CENTESIMI DI RESTO
            Dim valoreCentesimi_Coloro As Integer = 0
            ' The second argument, False, is the reading mode. The reset handler passes True to
            ' the same call.
            RES = Libreria_Impostazioni._ClassCashKeeper.GetBrokenCents(valoreCentesimi_Coloro, False)

            AgglsbEventi("ESITO GET BROKEN CENTS: " & RES.ToString)
            If RES = False Then
                Exit Sub
            End If

            _lbl_00001_VALORE.Text = valoreCentesimi_Coloro.ToString

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Colours a stock label against its limits. The text is black on white by default, white on
    ''' red when the count is at or below the minimum, and white on blue when it is at or above the
    ''' maximum. Errors are reported to the user instead of being rethrown.
    ''' </summary>
    Private Sub _lbl_VALORE_REFRESHCOLOR(ByRef sender As Object, ByVal labelMINText As String, ByVal labelMAXText As String)
        Try


            ' sfondi controlli
            Dim lbl_SFONDONORMAL As System.Drawing.Color = System.Drawing.Color.Black
            Dim lbl_FONTNORMAL As System.Drawing.Color = System.Drawing.Color.White
            Dim lbl_FONTLL As System.Drawing.Color = System.Drawing.Color.White
            Dim lbl_SFONDOLL As System.Drawing.Color = System.Drawing.Color.Red
            Dim lbl_FONTLH As System.Drawing.Color = System.Drawing.Color.White
            Dim lbl_SFONDOLH As System.Drawing.Color = System.Drawing.Color.Blue

            Dim count As Integer = 0
            Dim labelMIN As Integer = 0
            Dim labelMAX As Integer = 0

            ' A count that is not numeric, such as a blank label, returns before any colour is
            ' set, so the label keeps its previous colours.
            If IsNumeric(CType(sender, System.Windows.Forms.Label).Text) = True Then
                count = CType(sender, System.Windows.Forms.Label).Text
            Else
                Exit Sub
            End If

            ' A minimum that is not numeric counts as 0, so only a count of 0 or less turns red.
            If IsNumeric(labelMINText) = True Then
                labelMIN = labelMINText
            Else
                labelMIN = 0
            End If

            ' A maximum that is not numeric counts as 999999, so the blue state is in practice
            ' never reached.
            If IsNumeric(labelMAXText) = True Then
                labelMAX = labelMAXText
            Else
                labelMAX = 999999
            End If


            'set colori default
            CType(sender, System.Windows.Forms.Label).ForeColor = lbl_SFONDONORMAL
            ' The variable names are crossed, but the result is black text on a white background.
            CType(sender, System.Windows.Forms.Label).BackColor = lbl_FONTNORMAL

            'rosso se minore o uguale al minimo
            If count <= labelMIN Then CType(sender, System.Windows.Forms.Label).ForeColor = lbl_FONTLL : CType(sender, System.Windows.Forms.Label).BackColor = lbl_SFONDOLL
            'blu se maggiore o uguale al massimo
            If count >= labelMAX Then CType(sender, System.Windows.Forms.Label).ForeColor = lbl_FONTLH : CType(sender, System.Windows.Forms.Label).BackColor = lbl_SFONDOLH

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the low limits, the high limits and the inhibit state of every denomination into the
    ''' MIN, MAX and STATO labels. Device results here are only logged and not checked before the
    ''' reply is split. Exceptions are passed on to the caller.
    ''' </summary>
    Private Sub ControlloMinimiMassimiStato()
        Try


            ' Coins have one shared low level, so the same value is written to all seven coin MIN
            ' labels.
            Dim livelloMinimoMonete As Integer = Libreria_Impostazioni._ClassCashKeeper.CoinsLowLevel

            AgglsbEventi("GET COIN LOW LEVEL")

            _lbl_00002_MIN.Text = livelloMinimoMonete
            _lbl_00005_MIN.Text = livelloMinimoMonete
            _lbl_00010_MIN.Text = livelloMinimoMonete
            _lbl_00020_MIN.Text = livelloMinimoMonete
            _lbl_00050_MIN.Text = livelloMinimoMonete
            _lbl_00100_MIN.Text = livelloMinimoMonete
            _lbl_00200_MIN.Text = livelloMinimoMonete

            Dim QntStr As String = ""

            'ARRAY PER SUDDIVIDERE I VALORI DALLA VIRGOLA
            Dim QntArr() As String

            ' Notes have a low level for each denomination. The reply follows the order of this
            ' list, 500 to 50000.
            RES = Libreria_Impostazioni._ClassCashKeeper.GetLowLevelNotes("500,1000,2000,5000,10000,20000,50000", QntStr)

            AgglsbEventi("ESITO GET LOW LEVELS NOTES: " & RES.ToString)

            QntArr = QntStr.Split(",")

            _lbl_00500_MIN.Text = QntArr(0)
            _lbl_01000_MIN.Text = QntArr(1)
            _lbl_02000_MIN.Text = QntArr(2)
            _lbl_05000_MIN.Text = QntArr(3)
            _lbl_10000_MIN.Text = QntArr(4)
            _lbl_20000_MIN.Text = QntArr(5)
            _lbl_50000_MIN.Text = QntArr(6)


            ' The output string is cleared before each call, so a call that leaves it unchanged
            ' does not reuse the previous list.
            QntStr = ""
            RES = Libreria_Impostazioni._ClassCashKeeper.GetMaxLevel("2,5,10,20,50,100,200", QntStr)

            AgglsbEventi("ESITO GET MAX LEVEL COIN: " & RES.ToString)

            QntArr = QntStr.Split(",")

            _lbl_00002_MAX.Text = QntArr(0)
            _lbl_00005_MAX.Text = QntArr(1)
            _lbl_00010_MAX.Text = QntArr(2)
            _lbl_00020_MAX.Text = QntArr(3)
            _lbl_00050_MAX.Text = QntArr(4)
            _lbl_00100_MAX.Text = QntArr(5)
            _lbl_00200_MAX.Text = QntArr(6)


            QntStr = ""
            RES = Libreria_Impostazioni._ClassCashKeeper.GetMaxLevel("500,1000,2000,5000,10000,20000,50000", QntStr)

            AgglsbEventi("ESITO GET MAX LEVELS NOTE: " & RES.ToString)

            QntArr = QntStr.Split(",")

            _lbl_00500_MAX.Text = QntArr(0)
            _lbl_01000_MAX.Text = QntArr(1)
            _lbl_02000_MAX.Text = QntArr(2)
            _lbl_05000_MAX.Text = QntArr(3)
            _lbl_10000_MAX.Text = QntArr(4)
            _lbl_20000_MAX.Text = QntArr(5)
            _lbl_50000_MAX.Text = QntArr(6)

            Dim QntStrStato As String = ""
            ' The 14 denominations are in the same order as in ControlloAggiornamentoLivelli, so
            ' index 0 is the 2-cent coin and index 13 is the 50000-cent note.
            RES = Libreria_Impostazioni._ClassCashKeeper.GetInhibitState(Libreria_Impostazioni._VG_CashKeeper_CountryCode, "2,5,10,20,50,100,200,500,1000,2000,5000,10000,20000,50000", QntStrStato)

            AgglsbEventi("ESITO GET INHIBIT STATE: " & RES.ToString)

            Dim QntArrStato() As String

            QntArrStato = QntStrStato.Split(",")


            ' Each code text is converted to Integer when passed to GetDescInhibitState. That
            ' conversion happens at the call, outside the function's own Try.
            _lbl_00002_STATO.Text = GetDescInhibitState(QntArrStato(0))
            _lbl_00005_STATO.Text = GetDescInhibitState(QntArrStato(1))
            _lbl_00010_STATO.Text = GetDescInhibitState(QntArrStato(2))
            _lbl_00020_STATO.Text = GetDescInhibitState(QntArrStato(3))
            _lbl_00050_STATO.Text = GetDescInhibitState(QntArrStato(4))
            _lbl_00100_STATO.Text = GetDescInhibitState(QntArrStato(5))
            _lbl_00200_STATO.Text = GetDescInhibitState(QntArrStato(6))
            _lbl_00500_STATO.Text = GetDescInhibitState(QntArrStato(7))
            _lbl_01000_STATO.Text = GetDescInhibitState(QntArrStato(8))
            _lbl_02000_STATO.Text = GetDescInhibitState(QntArrStato(9))
            _lbl_05000_STATO.Text = GetDescInhibitState(QntArrStato(10))
            _lbl_10000_STATO.Text = GetDescInhibitState(QntArrStato(11))
            _lbl_20000_STATO.Text = GetDescInhibitState(QntArrStato(12))
            _lbl_50000_STATO.Text = GetDescInhibitState(QntArrStato(13))

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Turns an inhibit code into a short label: 0 is "Inc./Emi.", 1 is "Inc." and 2 is "Off". Any
    ''' other code gives "---".
    ''' </summary>
    Private Function GetDescInhibitState(ByVal codeStateInhibit As Integer) As String
        Dim descState As String = "---"
        Try
            Select Case codeStateInhibit
                Case 0
                    descState = "Inc./Emi."
                Case 1
                    descState = "Inc."
                Case 2
                    descState = "Off"
            End Select
        Catch ex As Exception
            descState = "---"
        End Try
        Return descState
    End Function

    ''' <summary>
    ''' Lets the operator set the high limit of the clicked denomination. This works only when
    ''' _modalita is not 0, the operator has the configuration permission and the device is Ready.
    ''' </summary>
    Private Sub IMPOSTAZIONE_MASSIMO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lbl_50000_MAX.Click, _lbl_00005_MAX.Click, _lbl_00010_MAX.Click, _lbl_00020_MAX.Click, _lbl_00002_MAX.Click, _lbl_00050_MAX.Click, _lbl_00100_MAX.Click, _lbl_00200_MAX.Click, _lbl_01000_MAX.Click, _lbl_02000_MAX.Click, _lbl_05000_MAX.Click, _lbl_00500_MAX.Click, _lbl_10000_MAX.Click, _lbl_20000_MAX.Click
        Try
            If _modalita = 0 Then Exit Sub

            If Operatore._permessi.CASHKEEPER_CONFIGURAZIONI = False Then
                Msg.Info("Permessi CashKeeper insufficenti.", True, 0)
                Exit Sub
            End If

            If (Libreria_Impostazioni._ClassCashKeeper.State <> CKeeperLibV2._CKeeper_States.Ready) Then
                Exit Sub
            End If


            Dim iName As String = CType(sender, System.Windows.Forms.Control).Name

            ' Characters 6 to 10 of the name are the five-digit denomination. For example,
            ' "_lbl_20000_MAX" gives 20000, and its minimum is read from "_lbl_20000_MIN".
            Dim VALOREBancRACC As Integer = CType(Mid(iName, 6, 5), Integer)
            ' If the MIN label text is not a number, this conversion throws and the catch below
            ' reports it.
            Dim VALOREBancRACC_MIN As Integer = CType(_panINVENTARIO.Controls(Replace(iName, "MAX", "MIN", 1, -1, CompareMethod.Binary)).Text, Integer)

            ' The keypad buffers are cleared before the modal keypad opens and read after it
            ' closes. _bufferAnnulloTastierino set to True means the entry was cancelled.
            _bufferTastierino = 0
            _bufferAnnulloTastierino = False

            ' The keypad starts from the maximum currently shown.
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il valore del MASSIMO...", CInt(_panINVENTARIO.Controls(iName).Text), False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If (_bufferAnnulloTastierino = False) Then

                Dim setvalore_MAX As Integer = _bufferTastierino

                ' The new maximum is raised to the minimum and then capped at 9999. For example,
                ' with minimum 50, an entry of 30 becomes 50 and an entry of 12000 becomes 9999.
                ' Because the cap comes second, it also wins when the minimum is above 9999.
                If setvalore_MAX < VALOREBancRACC_MIN Then
                    setvalore_MAX = VALOREBancRACC_MIN
                End If

                If setvalore_MAX > 9999 Then
                    setvalore_MAX = 9999
                End If

                ' Every label in the Handles list parses to a value in this range, so each of them
                ' reaches SetMaxLevel.
                Select Case VALOREBancRACC
                    Case 2 To 50000

                        RES = Libreria_Impostazioni._ClassCashKeeper.SetMaxLevel(VALOREBancRACC.ToString, setvalore_MAX.ToString)

                        AgglsbEventi("ESITO SET MAX LEVEL " & VALOREBancRACC.ToString & " TO " & setvalore_MAX.ToString & ": " & RES.ToString)

                        ' The limits are reloaded before the levels so that the stock colours use
                        ' the new maximum.
                        ControlloMinimiMassimiStato()
                        ControlloAggiornamentoLivelli()
                End Select
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the low level of a denomination, as IMPOSTAZIONE_MASSIMO_Click sets the maximum. The
    ''' value is kept between 0 and the denomination's maximum. Coins share one low level on the
    ''' device, so a coin label sets it for every coin; notes have one per denomination.
    ''' </summary>
    Private Sub IMPOSTAZIONE_MINIMO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lbl_50000_MIN.Click, _lbl_00005_MIN.Click, _lbl_00010_MIN.Click, _lbl_00020_MIN.Click, _lbl_00002_MIN.Click, _lbl_00050_MIN.Click, _lbl_00100_MIN.Click, _lbl_00200_MIN.Click, _lbl_01000_MIN.Click, _lbl_02000_MIN.Click, _lbl_05000_MIN.Click, _lbl_00500_MIN.Click, _lbl_10000_MIN.Click, _lbl_20000_MIN.Click
        Try
            If _modalita = 0 Then Exit Sub

            If Operatore._permessi.CASHKEEPER_CONFIGURAZIONI = False Then
                Msg.Info("Permessi CashKeeper insufficenti.", True, 0)
                Exit Sub
            End If

            If (Libreria_Impostazioni._ClassCashKeeper.State <> CKeeperLibV2._CKeeper_States.Ready) Then
                Exit Sub
            End If

            Dim iName As String = CType(sender, System.Windows.Forms.Control).Name

            ' "_lbl_00500_MIN" gives 500, and its maximum is read from "_lbl_00500_MAX".
            Dim VALOREBancRACC As Integer = CType(Mid(iName, 6, 5), Integer)
            ' The MAX label of the same denomination sets the upper bound for the new minimum.
            Dim VALOREBancRACC_MAX As Integer = CType(_panINVENTARIO.Controls(Replace(iName, "MIN", "MAX", 1, -1, CompareMethod.Binary)).Text, Integer)

            _bufferTastierino = 0
            _bufferAnnulloTastierino = False

            ' The keypad starts from the minimum currently shown.
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il valore del MINIMO...", CInt(_panINVENTARIO.Controls(iName).Text), False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If (_bufferAnnulloTastierino = False) Then

                Dim setvalore_MIN As Integer = _bufferTastierino

                ' The entry is first capped at the maximum and then raised to 0. For example, with
                ' maximum 80, an entry of 100 becomes 80 and an entry of -5 becomes 0.
                If setvalore_MIN > VALOREBancRACC_MAX Then
                    setvalore_MIN = VALOREBancRACC_MAX
                End If

                If setvalore_MIN < 0 Then
                    setvalore_MIN = 0
                End If

                Select Case VALOREBancRACC
                    ' Any coin label writes the single shared coin low level, so all seven coin
                    ' MIN labels change after the reload.
                    Case 2 To 200

                        Libreria_Impostazioni._ClassCashKeeper.CoinsLowLevel = setvalore_MIN

                        AgglsbEventi("SET COIN LOW LEVEL TO " & setvalore_MIN.ToString)

                        ControlloMinimiMassimiStato()
                        ControlloAggiornamentoLivelli()

                    ' Notes are written one denomination at a time, so only the clicked note's
                    ' minimum changes.
                    Case 500 To 50000

                        RES = Libreria_Impostazioni._ClassCashKeeper.SetLowLevelNotes(VALOREBancRACC.ToString, setvalore_MIN.ToString)

                        AgglsbEventi("ESITO SET LOW LEVEL NOTE " & VALOREBancRACC.ToString & " TO " & setvalore_MIN.ToString & ": " & RES.ToString)

                        ControlloMinimiMassimiStato()
                        ControlloAggiornamentoLivelli()
                End Select
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the clicked denomination to the next inhibit state, using the same guards as the limit
    ''' handlers. The order is Inc./Emi. (0), then Inc. (1), then Off (2), then back to Inc./Emi.
    ''' </summary>
    Private Sub IMPOSTAZIONE_STATO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lbl_50000_STATO.Click, _lbl_00005_STATO.Click, _lbl_00010_STATO.Click, _lbl_00020_STATO.Click, _lbl_00002_STATO.Click, _lbl_00050_STATO.Click, _lbl_00100_STATO.Click, _lbl_00200_STATO.Click, _lbl_01000_STATO.Click, _lbl_02000_STATO.Click, _lbl_05000_STATO.Click, _lbl_00500_STATO.Click, _lbl_10000_STATO.Click, _lbl_20000_STATO.Click
        Try
            If _modalita = 0 Then Exit Sub

            If Operatore._permessi.CASHKEEPER_CONFIGURAZIONI = False Then
                Msg.Info("Permessi CashKeeper insufficenti.", True, 0)
                Exit Sub
            End If

            If (Libreria_Impostazioni._ClassCashKeeper.State <> CKeeperLibV2._CKeeper_States.Ready) Then
                Exit Sub
            End If


            Dim iName As String = CType(sender, System.Windows.Forms.Control).Name

            Dim nominale As Integer = CType(Mid(iName, 6, 5), Integer)

            Dim Stato As String = ""

            ' Only the clicked denomination is requested, so the reply is a single code.
            RES = Libreria_Impostazioni._ClassCashKeeper.GetInhibitState(Libreria_Impostazioni._VG_CashKeeper_CountryCode, nominale.ToString, Stato)

            AgglsbEventi("ESITO GET INHIBIT STATE OF " & nominale.ToString & ": " & RES.ToString)

            Dim StatoInt As Integer = CType(Stato, Integer)
            ' The code is advanced by one step and 2 wraps to 0. Any other code is not matched, so
            ' Stato keeps its original text and is written back unchanged.
            Select Case StatoInt
                Case 0 ' "Inc./Emi."
                    Stato = "1" 'Inserimento abilitato
                Case 1 ' "Inc."
                    Stato = "2"  'Inserimento inibito
                Case 2 'Off (erogazione inibita e chiusura scarico clearance)
                    Stato = "0"
            End Select


            RES = Libreria_Impostazioni._ClassCashKeeper.SetInhibitState(Libreria_Impostazioni._VG_CashKeeper_CountryCode, nominale.ToString, Stato)

            AgglsbEventi("ESITO SET INHIBIT STATE OF " & nominale.ToString & ": " & RES.ToString)

            ' Both refreshes run so that the new state appears in the STATO label.
            ControlloMinimiMassimiStato()
            ControlloAggiornamentoLivelli()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the rounding-cents counter after a yes/no confirmation. It uses the separate reset
    ''' permission and, unlike the configuration handlers, does not check _modalita.
    ''' </summary>
    Private Sub _lbl_00001_VALORE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lbl_00001_VALORE.Click
        Try
            If Operatore._permessi.CASHKEEPER_RESET1C = False Then
                Msg.Info("Permessi CashKeeper insufficenti.", True, 0)
                Exit Sub
            End If

            If (Libreria_Impostazioni._ClassCashKeeper.State <> CKeeperLibV2._CKeeper_States.Ready) Then
                Exit Sub
            End If

            If Msg.Question("Resettare il contatore dei centesimi di arrotondamento?", True, 0) = True Then
                Dim valoreCentesimi_Coloro As Integer = 0
                ' Passing True here, where the normal refresh passes False, is the reset request.
                ' The returned value is not used, because the refresh below reads the counter
                ' again.
                RES = Libreria_Impostazioni._ClassCashKeeper.GetBrokenCents(valoreCentesimi_Coloro, True)

                AgglsbEventi("ESITO RESET BROKEN CENTS: " & RES.ToString)

                ' Only the levels are reloaded, since limits and states are unaffected.
                ControlloAggiornamentoLivelli()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Pays out an amount typed on the keypad, subject to the payout permission and the device
    ''' being Ready.
    ''' </summary>
    Private Sub _btnEmetti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEmetti.Click
        Try
            If Operatore._permessi.CASHKEEPER_EMISSIONE = False Then
                Msg.Info("Permessi CashKeeper insufficenti.", True, 0)
                Exit Sub
            End If

            If (Libreria_Impostazioni._ClassCashKeeper.State <> CKeeperLibV2._CKeeper_States.Ready) Then
                Exit Sub
            End If

            Dim ValoreEmissione As Integer

            _bufferTastierino = 0
            _bufferAnnulloTastierino = False

            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il totale da emettere...", 0, False, True, False, 2, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If (_bufferAnnulloTastierino = False) Then

                ' The keypad amount is scaled to cents, the same unit as the totals that
                ' ControlloAggiornamentoLivelli divides by 100.
                ValoreEmissione = _bufferTastierino * 100

                ' Amounts below 0 are refused. Amounts above 999999 cents, which is 9999.99, are
                ' also refused, and neither case reaches the device.
                If ValoreEmissione < 0 Then
                    Msg.Info("Importo negativo non consentito.", True, 0)
                    Exit Sub
                End If

                If ValoreEmissione > 999999 Then
                    Msg.Info("Importo superiore al massimo consentito.", True, 0)
                    Exit Sub
                End If

                RES = Libreria_Impostazioni._ClassCashKeeper.Pay(ValoreEmissione, False)

                ' The log shows the amount back in currency units.
                AgglsbEventi("ESITO EMISSIONE VALORE " & (ValoreEmissione / 100).ToString & ": " & RES.ToString)

                If RES = False Then
                    Msg.Info("Emissione non riuscita.", True, 0)
                End If

            Else
                ' A cancelled keypad returns without a refresh. A payout that was attempted
                ' refreshes the stock whether or not it succeeded.
                Exit Sub
            End If

            ControlloAggiornamentoLivelli()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same permission and state checks as the plain payout. Instead of paying, it sets
    ''' the form's operation code to 10 and calls REFRESH_MODALITA_OPERATIVA_DINAMICA.
    ''' </summary>
    Private Sub _btnEmettiDettagliato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Operatore._permessi.CASHKEEPER_EMISSIONE = False Then
                Msg.Info("Permessi CashKeeper insufficenti.", True, 0)
                Exit Sub
            End If

            If (Libreria_Impostazioni._ClassCashKeeper.State <> CKeeperLibV2._CKeeper_States.Ready) Then
                Exit Sub
            End If

            _operazioneInCorso = 10
            REFRESH_MODALITA_OPERATIVA_DINAMICA()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Takes in an amount typed on the keypad through Totalize. It is built like _btnEmetti_Click
    ''' and uses the same payout permission, cent scaling and limits.
    ''' </summary>
    Private Sub _btnIncassa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnIncassa.Click
        Try
            If Operatore._permessi.CASHKEEPER_EMISSIONE = False Then
                Msg.Info("Permessi CashKeeper insufficenti.", True, 0)
                Exit Sub
            End If

            If (Libreria_Impostazioni._ClassCashKeeper.State <> CKeeperLibV2._CKeeper_States.Ready) Then
                Exit Sub
            End If

            Dim ValoreEmissione As Integer

            _bufferTastierino = 0
            _bufferAnnulloTastierino = False

            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il totale da incassare...", 0, False, True, False, 2, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If (_bufferAnnulloTastierino = False) Then

                ValoreEmissione = _bufferTastierino * 100

                If ValoreEmissione < 0 Then
                    Msg.Info("Importo negativo non consentito.", True, 0)
                    Exit Sub
                End If

                If ValoreEmissione > 999999 Then
                    Msg.Info("Importo superiore al massimo consentito.", True, 0)
                    Exit Sub
                End If

                ' The amount is in cents, for example 1250 for 12.50, with the second argument
                ' True. The stock is refreshed afterwards whether or not the intake succeeded.
                RES = Libreria_Impostazioni._ClassCashKeeper.Totalize(ValoreEmissione, True)

                AgglsbEventi("ESITO INCASSO VALORE " & (ValoreEmissione / 100).ToString & ": " & RES.ToString)

                If RES = False Then
                    Msg.Info("Incasso non riuscito.", True, 0)
                End If

            Else
                Exit Sub
            End If

            ControlloAggiornamentoLivelli()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub


#End Region

End Class
