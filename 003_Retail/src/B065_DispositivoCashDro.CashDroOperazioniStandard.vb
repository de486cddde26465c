Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.IO
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Collections
Imports System.Math
Imports System.Net.Security
Imports System.Web
Imports System.Security.Cryptography.X509Certificates
Imports Newtonsoft.Json

Partial Public Class B065_DispositivoCashDro
    Inherits System.Windows.Forms.Form

#Region "Classi e Component"

#End Region

#Region "Funzioni e Procedure x Interprete visualizzazioni"

    ''' <summary>
    ''' Carica i dati nel controllo visualizzatore in base al tipo del dispositivo
    ''' </summary>
    ''' <param name="jsonResponse"></param>
    ''' <param name="viewCas"></param>
    ''' <returns></returns>
    Private Function INTERPRETE_VISUALIZZATORE_ControlloLivelli_2_8(ByVal jsonResponse As String, ByVal viewCas As Boolean) As Boolean
        ' Returns True only when every row and all six totals have been written. Any exception
        ' gives False with no message, and labels already updated stay as they are.
        Dim ris As Boolean = False
        Try
            Dim TOTMONETE As Integer = 0
            Dim TOTBANCONOTE As Integer = 0
            Dim TOTCASMONETE As Integer = 0
            Dim TOTCASBANCONOTE As Integer = 0


            Dim jsonDec As Models.RESP_ControlloLivelli_2_8
            ' An empty response deserialises to Nothing, so the access to data fails and the
            ' function returns False.
            jsonDec = JsonConvert.DeserializeObject(Of Models.RESP_ControlloLivelli_2_8)(jsonResponse)

            ' Rows are processed in the order the reply lists them. Each row adds to the running
            ' totals passed by reference, so all four accumulators must start at zero before the
            ' loop.
            For Each riga As Models.RESP_ControlloLivelli_2_8_statoTaglio In jsonDec.data
                'per ogni riga nella risposta json
                INTERPRETE_VISUALIZZATORE_ControlloLivelli_2_8_AGGIORNA_TAGLIO(riga, DirectCast(_panINVENTARIO.Controls("_lblCount_" & Format(CInt(riga.Value), "00000")), Label), DirectCast(_panINVENTARIO.Controls("_lblLevel_" & Format(CInt(riga.Value), "00000")), Label), TOTMONETE, TOTBANCONOTE, TOTCASMONETE, TOTCASBANCONOTE, viewCas)
            Next

            ' Totals are kept as integers in the units of Value and divided by 100D, so the result
            ' is a Decimal and no floating-point rounding occurs. For example 123450 becomes
            ' "1,234.50". The separators follow the current culture.
            _lblCount_CST_NOTE.Text = Format(TOTCASBANCONOTE / 100D, "#,##0.00")
            _lblCount_CST_COIN.Text = Format(TOTCASMONETE / 100D, "#,##0.00")

            _lblTotBanconote.Text = Format(TOTBANCONOTE / 100D, "#,##0.00") 'ok
            _lblTotMonete.Text = Format(TOTMONETE / 100D, "#,##0.00") 'ok
            ' The cassette total is the sum of its coin and note totals. The grand total adds the
            ' recycler and cassette amounts of both kinds, so a piece counted in both places adds
            ' twice.
            _lblTotCassetto.Text = Format((TOTCASMONETE + TOTCASBANCONOTE) / 100D, "#,##0.00")
            _lblTotale.Text = Format((TOTBANCONOTE + TOTMONETE + TOTCASMONETE + TOTCASBANCONOTE) / 100D, "#,##0.00")

            ris = True
        Catch ex As Exception
            ris = False
        End Try
        Return ris
    End Function
    ''' <summary>
    ''' Aggiorna l'etichetta del singolo taglio
    ''' </summary>
    ''' <param name="Elmts"></param>
    ''' <param name="_lblCount"></param>
    ''' <param name="_lblLevel"></param>
    Private Sub INTERPRETE_VISUALIZZATORE_ControlloLivelli_2_8_AGGIORNA_TAGLIO(ByVal Elmts As Models.RESP_ControlloLivelli_2_8_statoTaglio, ByRef _lblCount As Label, ByRef _lblLevel As Label, ByRef TOTMONETE As Integer, ByRef TOTBANCONOTE As Integer, ByRef TOTCASMONETE As Integer, ByRef TOTCASBANCONOTE As Integer, ByVal vediCassetto As Boolean)
        Try
            'imposto come valore del contatore quello del cassetto o quello del recycler
            If vediCassetto = True Then
                'cassetto
                _lblCount.BackColor = System.Drawing.Color.FromArgb(255, 255, 192, 192)
                ' The count label shows either the cassette or the recycler quantity, and the pink
                ' or white background tells the user which one. The level indicator below is
                ' always coloured from LevelRecycler, and both totals are always accumulated,
                ' whichever view is selected.
                _lblCount.Text = Elmts.LevelCasete
            Else
                'recycler
                _lblCount.BackColor = System.Drawing.Color.White
                _lblCount.Text = Elmts.LevelRecycler
            End If


            If Elmts.State = "2" Then 'STATE='2' corrisponde al controllo di presenza
                _lblLevel.Visible = True
                ' Cases are tested in order and the first match wins. With DepositLevel 20 and
                ' MaxLevel 100 the bands are: 0 or less red, 1 to 19 yellow, exactly 20 green, 90
                ' to 99 aqua, 100 and over blue. Levels 21 to 89 match no case, so the label keeps
                ' the colour it already had. When DepositLevel falls inside the aqua range, an
                ' exact match still shows green because that case comes first.
                Select Case Elmts.LevelRecycler
                    Case Is <= 0
                        _lblLevel.BackColor = System.Drawing.Color.Red
                    ' Both bounds are evaluated on every call from the row's own values. Changing
                    ' DepositLevel or MaxLevel on the machine shifts the bands without any change
                    ' here.
                    Case 1 To Elmts.DepositLevel - 1
                        _lblLevel.BackColor = System.Drawing.Color.Yellow
                    Case Elmts.DepositLevel
                        _lblLevel.BackColor = System.Drawing.Color.Green
                    Case (Elmts.MaxLevel - 10) To Elmts.MaxLevel - 1
                        _lblLevel.BackColor = System.Drawing.Color.Aqua
                    Case Is >= Elmts.MaxLevel
                        _lblLevel.BackColor = System.Drawing.Color.Blue
                End Select
            Else
                ' When State is not "2" the indicator is hidden, but its previous colour is not
                ' reset.
                _lblLevel.Visible = False
            End If
            ' Only Type "1" and "2" are summed. A row of any other Type is still shown in its
            ' labels but counts in no total.
            If Elmts.Type = "1" Then 'MONETE
                ' The face value is read back from the label's own name: "_lblCount_" is ten
                ' characters long, so Mid from position 11 returns the five-digit suffix. For
                ' example "_lblCount_00200" gives 200, and 7 pieces in the recycler then add 1400,
                ' shown later as 14.00. Renaming the labels, or changing the "00000" pad used by
                ' the caller, changes every total.
                TOTMONETE += Elmts.LevelRecycler * CInt(Mid(_lblCount.Name, 11))
                TOTCASMONETE += Elmts.LevelCasete * CInt(Mid(_lblCount.Name, 11))
            ElseIf Elmts.Type = "2" Then 'BANCONOTE
                TOTBANCONOTE += Elmts.LevelRecycler * CInt(Mid(_lblCount.Name, 11))
                TOTCASBANCONOTE += Elmts.LevelCasete * CInt(Mid(_lblCount.Name, 11))
            End If
        Catch ex As Exception
            ' Rethrown so the caller's handler turns any failure into a False result. A name not
            ' found in the panel gives Nothing, which fails at the first property access above.
            Throw ex
        End Try
    End Sub


#End Region

#Region "Actions"

    Private Sub _btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnulla.Click

        Try
            '--- Annulla il polling
            Me._tmrCONTROLLER.Enabled = False
            '/////////////////////////////////
            Dim rispostaOPinEsecuzione As String = ""

            rispostaOPinEsecuzione = CashDro.ListaOperazioniInEsecuzione_2_15(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD)
            ' The output box is overwritten with the last command name and request URL, and then
            ' the reply is appended. The cancel request overwrites it again, so only the latest
            ' exchange remains.
            _rtbOutput.Text = CashDro.LastCmdExecDEBUG & "|" & CashDro.LastWebReqDEBUG
            _rtbOutput.Text &= vbCrLf & rispostaOPinEsecuzione.Trim

            ' When there is no result, or OperationId is "-1", there is nothing to cancel and the
            ' form closes without asking.
            Dim Res As Models.RESP_OperazioneInEsecuzione_2_15 = Me.INTERPRETE_OperazioneInEsecuzione_2_15(rispostaOPinEsecuzione)
            ' AndAlso keeps OperationId from being read when the result is Nothing.
            If IsNothing(Res) = False AndAlso Res.OperationId <> "-1" Then 'operazione in corso
                ' If the user declines, the form still closes and the operation keeps running on
                ' the machine.
                If Msg.Question("Operazione numero " & Res.OperationId & " in corso." & vbNewLine & "Terminarla?", True, 0) = True Then
                    ' The reply to the cancel request is written to the output box but not
                    ' inspected. The form closes right after, whatever the outcome.
                    rispostaOPinEsecuzione = CashDro.CancellaTerminaIdOperazione_2_5(_VG_CashDro_IpAddress, _VG_CashDro_UID, _VG_CashDro_PWD, Res.OperationId, "2")
                    _rtbOutput.Text = CashDro.LastCmdExecDEBUG & "|" & CashDro.LastWebReqDEBUG
                    _rtbOutput.Text &= vbCrLf & rispostaOPinEsecuzione.Trim
                End If
            End If

            Me.Close()
        Catch ex As Exception
            ' The error is reported to the user and the form stays open. The timer stays disabled
            ' because it was turned off at the start of this handler.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub

#End Region

#Region "Classi Json"

    ''' <summary>
    ''' Field names must match the JSON keys of the replies, and Newtonsoft falls back to a
    ''' case-insensitive match. Every field has a default, so a key absent from the reply leaves an
    ''' empty string or empty list instead of Nothing. A key present with a null value still sets
    ''' Nothing.
    ''' </summary>
    Friend Class Models
        Public Class RESP_GENERIC_RESPONSE
            Public code As Integer = 0
            ''' <summary>
            ''' data is read as plain text here, so a reply whose data is an object or list does not
            ''' fit this type.
            ''' </summary>
            Public data As String = String.Empty
        End Class
        Public Class RESP_ControlloLivelli_2_8
            Public code As Integer = 0
            ''' <summary>
            ''' The empty list default means a reply with no "data" key loops zero times. All totals
            ''' then show 0.00 and the refresh still reports True.
            ''' </summary>
            Public data As List(Of RESP_ControlloLivelli_2_8_statoTaglio) = New List(Of RESP_ControlloLivelli_2_8_statoTaglio)
        End Class
        Public Class RESP_ControlloLivelli_2_8_statoTaglio
            Public CurrencyId As String = String.Empty
            Public Value As String = String.Empty
            Public Type As String = String.Empty
            Public Destination As String = String.Empty
            Public MinLevel As String = String.Empty
            Public MaxLevel As String = String.Empty
            Public MaxLevelTemp As String = String.Empty
            Public DepositLevel As String = String.Empty
            Public DepositLevelTemp As String = String.Empty
            Public MaxPiecesExchange As String = String.Empty
            Public MaxPiecesChange As String = String.Empty
            Public MaxPiecesCancel As String = String.Empty
            Public State As String = String.Empty
            Public Image As String = String.Empty
            ''' <summary>
            ''' Declared Object so that a JSON number and a JSON string both deserialise. Consumers
            ''' rely on late-bound conversion when they assign the value to label text or multiply
            ''' it.
            ''' </summary>
            Public LevelRecycler As Object = String.Empty
            Public LevelCasete As Object = String.Empty
        End Class
        Public Class RESP_StatoIdOperazione_2_4
            Public operation As New RESP_StatoIdOperazione_2_4_operation
            Public withError As String = String.Empty
        End Class
        Public Class RESP_StatoIdOperazione_2_4_operation
            ''' <summary>
            ''' Kept with this exact name because the askOperation reply uses the key
            ''' "operationidAs".
            ''' </summary>
            Public operationidAs As String = String.Empty
            Public batchid As String = String.Empty
            Public state As String = String.Empty
            ''' <summary>
            ''' Kept as text: the sample reply shows negative totals such as "-138220", so callers
            ''' must convert them themselves.
            ''' </summary>
            Public total As String = String.Empty
            Public totalin As String = String.Empty
            Public totalout As String = String.Empty
            Public type As String = String.Empty
            Public datefinish As String = String.Empty
            ''' <summary>
            ''' Kept as text because the sample reply uses placeholders such as "--" that would not
            ''' parse as a time.
            ''' </summary>
            Public hourfinish As String = String.Empty
            Public amountchangenotavailable As String = String.Empty
            Public totalrounded As String = String.Empty
            Public [error] As String = String.Empty
            Public posuser As String = String.Empty
            Public posid As String = String.Empty
            Public progressPartial As String = String.Empty
            Public progressTotal As String = String.Empty
            Public aliasid As String = String.Empty
            Public [canceled] As String = String.Empty
            Public userId As String = String.Empty
            Public userName As String = String.Empty
            Public roundValue As String = String.Empty
        End Class
        Public Class RESP_OperazioneInEsecuzione_2_15
            Public OperationId As String = String.Empty
            Public Type As String = String.Empty
            Public Amount As String = String.Empty
            Public AmountRounded As String = String.Empty
            Public AmountIn As String = String.Empty
            Public AmountOut As String = String.Empty
            Public AmountTransferred As String = String.Empty
            ''' <summary>
            ''' Defaults to an empty list, so a reply without "Devices" gives zero entries rather
            ''' than Nothing.
            ''' </summary>
            Public Devices As List(Of RESP_ListaOperazioniInEsecuzione_2_15_dettagliDevice) = New List(Of RESP_ListaOperazioniInEsecuzione_2_15_dettagliDevice)
            Public [Error] As String = String.Empty
            Public PosId As String = String.Empty
            Public UserName As String = String.Empty
            Public UserId As String = String.Empty
            Public [Canceled] As String = String.Empty
        End Class
        Public Class RESP_ListaOperazioniInEsecuzione_2_15_dettagliDevice
            Public Type As String = String.Empty
            Public State As String = String.Empty
        End Class
    End Class


#End Region

#Region "Classi e funzioni servizio"

    Partial Private NotInheritable Class CashDro

        ''' <summary>
        ''' Shared by every command and overwritten on each call, these hold the last command name
        ''' and the full request URL. They are set before the request is sent, so after a failure
        ''' they still show the call that was attempted. A later call from anywhere in the process
        ''' replaces them.
        ''' </summary>
        Public Shared LastCmdExecDEBUG As String = ""
        Public Shared LastWebReqDEBUG As String = ""

        Private Shared Function ValoreQuery(ByVal valore As String) As String
            ' A Nothing value becomes an empty string. Percent-encoding keeps characters such as
            ' "&", "=" or spaces in credentials or parameters from splitting the query; for
            ' example "a&b" is sent as "a%26b". The machine address is not passed through here and
            ' is concatenated as given.
            Return Uri.EscapeDataString(If(valore, String.Empty))
        End Function

#Region "Comandi - Chiamate API"

#Region "Verifiche"
        ''' <summary>
        ''' è possibile utilizzare questa operazione per verificare che l’indirizzo IP del web service ed il relativo account (insieme di nome utente e password) siano corretti. L’operazione non ha ripercussioni sulla macchina, anche nel caso sia attivo un polling di vari servizi.
        ''' </summary>
        ''' <param name="CashDroIP">indirizzo IP della macchina cashDro</param>
        ''' <param name="name">User name per accedere al servizio CashDro</param>
        ''' <param name="password">Password associata al nome utente indicato</param>
        ''' <returns>Stringa Response di Cashdro</returns>
        ''' <remarks>SUCCESSFUL: stringa contenente &lt;operation&gt;doTest&lt;/operation&gt;&lt;result&gt;true&lt;/result&gt;
        ''' Errore: FALSE</remarks>
        Public Shared Function VerificaConnessione_2_1(ByVal CashDroIP As String, ByVal name As String,
                                                                           ByVal password As String
                                                                           ) As String 'doTest
            Dim ris As String = ""
            Try
                Dim parameterCommand As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=doTest&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password)
                ' Recording the command before the request means a thrown exception still leaves a
                ' matching command name and URL in these fields.
                LastCmdExecDEBUG = CMD.VerificaConnessione_2_1.ToString
                LastWebReqDEBUG = parameterCommand
                ' Errors from the request reach the caller. On failure no value is returned.
                ris = CashDro.ExecuteGetRequest(parameterCommand)
            Catch ex As Exception
                ris = ""
                Throw ex
            End Try
            Return ris
        End Function

#End Region

#Region "Operazioni Standard"
        ''' <summary>
        ''' Effettua una vendita sulla macchina
        ''' </summary>
        ''' <param name="CashDroIP">indirizzo IP della macchina cashDro</param>
        ''' <param name="name">User name per accedere al servizio CashDro</param>
        ''' <param name="password">Password associata al nome utente indicato</param>
        ''' <param name="posid">Codice del secondo dispositivo da utilizzare. Se assente usare 1</param>
        ''' <param name="posuser">Nome utente che sta effettuando l’operazione. Se assente usare ‘user’</param>
        ''' <param name="parameters">Contiene l’importo della vendita. I parametri in ingresso dell’operazione vendita sono per adesso due, di cui uno obbligatorio. Il parametro amount deve contenere l’ammontare della vendita e dovrà avere un punto come separatore degli eventuali decimali. Oltre all’importo della vendita è possibile passare il parametro currency e specificare la valuta. Se non viene specificata inoltre, sarà utilizzata la valuta definita nel file options.xhtml</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Vendita_2_2_1(ByVal CashDroIP As String, ByVal name As String,
                                        ByVal password As String, ByVal posid As String, ByVal posuser As String,
                                        ByVal parameters As String
                                        ) As String
            Dim ris As String = ""
            Try
                ' The type value is the only part that tells these startOperation requests apart.
                ' The whole parameters string is escaped and sent as a single query value, so any
                ' amount or currency text inside it travels unchanged.
                Dim parameterCommand As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=startOperation&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password) & "&&type=4" & "&&posid=" & ValoreQuery(posid) & "&&posuser=" & ValoreQuery(posuser) & "&&parameters=" & ValoreQuery(parameters)
                LastCmdExecDEBUG = CMD.Vendita_2_2_1.ToString
                LastWebReqDEBUG = parameterCommand
                ris = CashDro.ExecuteGetRequest(parameterCommand)
            Catch ex As Exception
                ris = ""
                Throw ex
            End Try
            Return ris
        End Function
        ''' <summary>
        ''' Effettua un pagamento sulla macchina
        ''' </summary>
        ''' <param name="CashDroIP">indirizzo IP della macchina cashDro</param>
        ''' <param name="name">User name per accedere al servizio CashDro</param>
        ''' <param name="password">Password associata al nome utente indicato</param>
        ''' <param name="posid">Codice del secondo dispositivo da utilizzare. Se assente usare 1</param>
        ''' <param name="posuser">Nome utente che sta effettuando l’operazione. Se assente usare ‘user’</param>
        ''' <param name="parameters">Contiene l’importo della vendita. I parametri in ingresso dell’operazione vendita sono per adesso due, di cui uno obbligatorio. Il parametro amount deve contenere l’ammontare della vendita e dovrà avere un punto come separatore degli eventuali decimali. Oltre all’importo della vendita è possibile passare il parametro currency e specificare la valuta. Se non viene specificata inoltre, sarà utilizzata la valuta definita nel file options.xhtml</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Pagamento_2_2_2(ByVal CashDroIP As String, ByVal name As String,
                                        ByVal password As String, ByVal posid As String, ByVal posuser As String,
                                        ByVal parameters As String
                                        ) As String
            Dim ris As String = ""
            Try
                Dim parameterCommand As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=startOperation&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password) & "&&type=3" & "&&posid=" & ValoreQuery(posid) & "&&posuser=" & ValoreQuery(posuser) & "&&parameters=" & ValoreQuery(parameters)
                LastCmdExecDEBUG = CMD.Pagamento_2_2_2.ToString
                LastWebReqDEBUG = parameterCommand
                ris = CashDro.ExecuteGetRequest(parameterCommand)
            Catch ex As Exception
                ris = ""
                Throw ex
            End Try
            Return ris
        End Function
        ''' <summary>
        ''' L’operazione è identica al pagamento con la differenza che l’apertura del cassetto avviene solo dopo aver verificato che il modo Cash set sia ON. Questo andra ad accendere una spia sul cashDro che indicherà all’operatore di prendere in mano la situazione solo successivamente al pagamento (ad esempio in caso di monete esaurite, banconote mancanti).
        ''' Il parametro cashset è a discrezione dell’operatore che però dovrà aggiornare lo stato secondo opportunità. L’operatore avrà a disposizione sul touchscreen della macchina un bottone ‘cashset’ che risulterà premuto se il parametro è attivo.
        '''I parametri passati all’operazione sono nuovamente due e permettono di specificare insieme all’importo del pagamento anche la valuta sulla quale effettuare l’operazione.I parametri in ingresso dell’operazione vendita sono per adesso due, di cui uno obbligatorio.Il parametro amount deve contenere l’ammontare della vendita e dovrà avere un punto come separatore degli eventuali decimali.Oltre all’importo della vendita è possibile passare il parametro currency e specificare la valuta.Se non viene specificata inoltre, sarà utilizzata la valuta definita nel file options.xhtml.
        ''' </summary>
        ''' <param name="CashDroIP">indirizzo IP della macchina cashDro</param>
        ''' <param name="name">User name per accedere al servizio CashDro</param>
        ''' <param name="password">Password associata al nome utente indicato</param>
        ''' <param name="posid">Codice del secondo dispositivo da utilizzare. Se assente usare 1</param>
        ''' <param name="posuser">Nome utente che sta effettuando l’operazione. Se assente usare ‘user’</param>
        ''' <param name="parameters">Contiene l’importo della vendita. I parametri in ingresso dell’operazione vendita sono per adesso due, di cui uno obbligatorio. Il parametro amount deve contenere l’ammontare della vendita e dovrà avere un punto come separatore degli eventuali decimali. Oltre all’importo della vendita è possibile passare il parametro currency e specificare la valuta. Se non viene specificata inoltre, sarà utilizzata la valuta definita nel file options.xhtml</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function PagamentoControllato_2_2_3(ByVal CashDroIP As String, ByVal name As String,
                                        ByVal password As String, ByVal posid As String, ByVal posuser As String,
                                        ByVal parameters As String
                                        ) As String
            Dim ris As String = ""
            Try
                ' This builds the same request as Pagamento_2_2_2, including type=3. Only the name
                ' recorded in LastCmdExecDEBUG differs.
                Dim parameterCommand As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=startOperation&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password) & "&&type=3" & "&&posid=" & ValoreQuery(posid) & "&&posuser=" & ValoreQuery(posuser) & "&&parameters=" & ValoreQuery(parameters)
                LastCmdExecDEBUG = CMD.PagamentoControllato_2_2_3.ToString
                LastWebReqDEBUG = parameterCommand
                ris = CashDro.ExecuteGetRequest(parameterCommand)
            Catch ex As Exception
                ris = ""
                Throw ex
            End Try
            Return ris
        End Function
        ''' <summary>
        '''L’operazione di cambio manuale è particolare, servirà ad aprire solo come per un prelievo il cassetto della macchina con il recycler al suo interno. Non potendo sapere quanto l’utente prenderà da ciascun supporto non vi sarà disancoraggio delle banconote e verso l’interno del cassetto. Una volta chiuso lo sportello l’operazione sarà conclusa e, effettuato un nuovo check sulle banconote all’interno dei recycler, sarà possibile visualizzare gli incrementi verso le media stack e il cassetto.
        '''</summary>
        ''' <param name="CashDroIP">indirizzo IP della macchina cashDro</param>
        ''' <param name="name">User name per accedere al servizio CashDro</param>
        ''' <param name="password">Password associata al nome utente indicato</param>
        ''' <param name="posid">Codice del secondo dispositivo da utilizzare. Se assente usare 1</param>
        ''' <param name="posuser">Nome utente che sta effettuando l’operazione. Se assente usare ‘user’</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function CambioManuale_2_2_4(ByVal CashDroIP As String, ByVal name As String,
                                         ByVal password As String, ByVal posid As String, ByVal posuser As String
                                         ) As String
            Dim ris As String = ""
            Try
                ' This request carries no parameters value; only the type and the posid and
                ' posuser fields select what the machine does.
                Dim parameterCommand As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=startOperation&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password) & "&&type=18" & "&&posid=" & ValoreQuery(posid) & "&&posuser=" & ValoreQuery(posuser)
                LastCmdExecDEBUG = CMD.CambioManuale_2_2_4.ToString
                LastWebReqDEBUG = parameterCommand
                ris = CashDro.ExecuteGetRequest(parameterCommand)
            Catch ex As Exception
                ris = ""
                Throw ex
            End Try
            Return ris
        End Function
        ''' <summary>
        ''' L’operazione di incasso verso i cassetti di uscita è unica e non richiederà alcun parametro aggiuntivo. Una vota aperto il cassetto l’operatore potrà riempirlo con tutte le banconote o monete a suo piacimento. Il cashDro ad apertura avvenuta attiverà i sensori all’interno di ogni recycler dei taglio presenti e riconoscerà la variazione delle banconote presenti nei supporti a seguito dell’inserimento di nuove.
        ''' L’operazione è conclusa una volta che il cassetto rientra nel cashDro e le banconote inserite siano allocate correttamente al cassetto. Sarà possibile verificare le banconote inserite durante questa operazione tramite il messaggio ciclico spontaneo ‘remoteMachineDeposits’. Fare riferimento all’appendice B per il significato dei vari parametri restituiti.
        ''' </summary>
        ''' <param name="CashDroIP">indirizzo IP della macchina cashDro</param>
        ''' <param name="name">User name per accedere al servizio CashDro</param>
        ''' <param name="password">Password associata al nome utente indicato</param>
        ''' <param name="posid">Codice del secondo dispositivo da utilizzare. Se assente usare 1</param>
        ''' <param name="posuser">Nome utente che sta effettuando l’operazione. Se assente usare ‘user’</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Incasso_2_2_5(ByVal CashDroIP As String, ByVal name As String,
                                         ByVal password As String, ByVal posid As String, ByVal posuser As String
                                         ) As String
            Dim ris As String = ""
            Try
                ' Like the other commands without an amount, no parameters value is sent. The
                ' machine decides what is collected.
                Dim parameterCommand As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=startOperation&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password) & "&&type=16" & "&&posid=" & ValoreQuery(posid) & "&&posuser=" & ValoreQuery(posuser)
                LastCmdExecDEBUG = CMD.Incasso_2_2_5.ToString
                LastWebReqDEBUG = parameterCommand
                ris = CashDro.ExecuteGetRequest(parameterCommand)
            Catch ex As Exception
                ris = ""
                Throw ex
            End Try
            Return ris
        End Function
        ''' <summary>
        ''' Una delle modalità di incasso più utilizzate è senza dubbio quella controllata, dove l’operatore inserirà nelle casse del cashDro nuovo denaro ma solo fino ad un determinato ammontare che verrà reso noto al termine della ricezione. Il parametro totale amount per questa operazione dovrà perciò essere specificato otre al currency eventuale.
        ''' Una volta aperto il cassetto corrispondente alla valuta specificata, l’operatore potrà inserire fino al raggiungimento del totale inserito. Una volta raggiunta la quantità di denaro richiesta potrà proseguire oppure annullare l’operazione tramite il touchscreen del cashDro. Nel caso di interruzione manuale dell’operazione il cashDro ridarà all’operatore il contante al suo interno fino a mantenere il valore iniziale del controllore di valuta nullo.
        ''' Al termine dell’operazione sarà possibile verificare l’ammontare inserito, così come per l’incasso libero, attraverso il messaggio ‘remoteMachineDeposits’.
        ''' </summary>
        ''' <param name="CashDroIP">indirizzo IP della macchina cashDro</param>
        ''' <param name="name">User name per accedere al servizio CashDro</param>
        ''' <param name="password">Password associata al nome utente indicato</param>
        ''' <param name="posid">Codice del secondo dispositivo da utilizzare. Se assente usare 1</param>
        ''' <param name="posuser">Nome utente che sta effettuando l’operazione. Se assente usare ‘user’</param>
        ''' <param name="parameters">Contiene l’importo della vendita. I parametri in ingresso dell’operazione vendita sono per adesso due, di cui uno obbligatorio. Il parametro amount deve contenere l’ammontare della vendita e dovrà avere un punto come separatore degli eventuali decimali. Oltre all’importo della vendita è possibile passare il parametro currency e specificare la valuta. Se non viene specificata inoltre, sarà utilizzata la valuta definita nel file options.xhtml</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function IncassoControllato_2_2_6(ByVal CashDroIP As String, ByVal name As String,
                                                ByVal password As String, ByVal posid As String, ByVal posuser As String,
                                                ByVal parameters As String
                                                ) As String
            Dim ris As String = ""
            Try
                Dim parameterCommand As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=startOperation&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password) & "&&type=17" & "&&posid=" & ValoreQuery(posid) & "&&posuser=" & ValoreQuery(posuser) & "&&parameters=" & ValoreQuery(parameters)
                LastCmdExecDEBUG = CMD.IncassoControllato_2_2_6.ToString
                LastWebReqDEBUG = parameterCommand
                ris = CashDro.ExecuteGetRequest(parameterCommand)
            Catch ex As Exception
                ris = ""
                Throw ex
            End Try
            Return ris
        End Function
        ''' <summary>
        '''L’operazione di carico dei cassetti di uscita è il modo più sbrigativo per inserire banconote o monete all’interno di uno dei supporti interni sia dei recycler (solo se non banconote cashset) che dei cassetti. Ad operazione avviata verrà aperto il cassetto di uscita specifico per ogni taglio e lasciato lo sportello socchiuso di circa un centimetro. L’operatore potrà in questo modo inserire il contante senza distenderlo all’interno del singolo scomparto e riducendo così i tempi di attesa.
        '''A questa operazione fa seguito una nuova lettura da parte dei sensori ottici per l’allocamento del denaro al momento della chiusura dello sportello. Al termine dell’interazione sarà pertanto possibile controllare le quantità inserite attraverso il messaggio ciclico di stato dei supporti.
        ''' </summary>
        ''' <param name="CashDroIP">indirizzo IP della macchina cashDro</param>
        ''' <param name="name">User name per accedere al servizio CashDro</param>
        ''' <param name="password">Password associata al nome utente indicato</param>
        ''' <param name="posid">Codice del secondo dispositivo da utilizzare. Se assente usare 1</param>
        ''' <param name="posuser">Nome utente che sta effettuando l’operazione. Se assente usare ‘user’</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Carico_2_2_7(ByVal CashDroIP As String, ByVal name As String,
                                         ByVal password As String, ByVal posid As String, ByVal posuser As String
                                         ) As String
            Dim ris As String = ""
            Try
                Dim parameterCommand As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=startOperation&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password) & "&&type=1" & "&&posid=" & ValoreQuery(posid) & "&&posuser=" & ValoreQuery(posuser)
                LastCmdExecDEBUG = CMD.Carico_2_2_7.ToString
                LastWebReqDEBUG = parameterCommand
                ris = CashDro.ExecuteGetRequest(parameterCommand)
            Catch ex As Exception
                ris = ""
                Throw ex
            End Try
            Return ris
        End Function
        ''' <summary>
        ''' L’operazione di prelievo sposta per definizione il denaro dai supporti interni al cashDro alla cassa esterna. Questo solitamente avviene in combinazione con l’azione di movimentazione manuale senza ingresso all’interno del cashDro. Il suo funzionamento è analogo a quello dell’operatore di carico, con la sola differenza che al momento dell’apertura dello sportello il bloccaggio verso l’interno viene disattivato e si può prelevare il denaro facilmente.
        '''A prelievo avvenuto, la chiusura dello sportello andrà a riallocare le banconote prelevate nei supporti e la macchina verrà riattivata alla sua ultima operazione eseguita. Se questa a bilanciato correttamente le movimentazioni indotte sui supporti dagli operatori, dopo il prelievo sarà possibile rilevare un aumento non corretto di banconote all’interno dei singoli recycler, temporaneo fino ad un’operazione che possa bilanciare la macchina.
        ''' </summary>
        ''' <param name="CashDroIP">indirizzo IP della macchina cashDro</param>
        ''' <param name="name">User name per accedere al servizio CashDro</param>
        ''' <param name="password">Password associata al nome utente indicato</param>
        ''' <param name="posid">Codice del secondo dispositivo da utilizzare. Se assente usare 1</param>
        ''' <param name="posuser">Nome utente che sta effettuando l’operazione. Se assente usare ‘user’</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Prelievo_2_2_8(ByVal CashDroIP As String, ByVal name As String,
                                             ByVal password As String, ByVal posid As String, ByVal posuser As String
                                             ) As String
            Dim ris As String = ""
            Try
                Dim parameterCommand As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=startOperation&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password) & "&&type=2" & "&&posid=" & ValoreQuery(posid) & "&&posuser=" & ValoreQuery(posuser)
                LastCmdExecDEBUG = CMD.Prelievo_2_2_8.ToString
                LastWebReqDEBUG = parameterCommand
                ris = CashDro.ExecuteGetRequest(parameterCommand)
            Catch ex As Exception
                ris = ""
                Throw ex
            End Try
            Return ris
        End Function
        ''' <summary>
        ''' L’operazione di trasferimento superiore è necessaria ogniqualvolta la banconota di valore unitario massimo in uso superi di gran lunga il resto del denaro. Può accadere infatti che la macchina inizi il giorno o il servizio con il denaro in buona quantità e che la banconota piu’ grossa abbia scarsa rotazione. Questo si può associare all’avvenuta occupazione di entrambe le slot all’interno del suo recycler. L’operazione di riallocamento permette, tramite una doppia movimentazione del denaro e verificando attraverso i sensori, di posizionare tutte le banconote di valore inferiore nell’alloggiamento inferiore dello stesso recycler. In questo modo sarà possibile ricevere su di esso monete (al di sotto del limite accettato) oppure nel caso dei CashBox prelevare il contante essendo l’unico disponibile all’istante.
        '''Non è necessario seguire alcuna operazione e potrà essere lanciata in qualsiasi momento, ma si consiglia di lanciarla una volta completato l’incasso senza un vuoto spinto, in modo da mantenere la macchina carica il più possibile. Il comando è associato alla lettura e idle lock, ovvero sarà bloccante e obbligatoriamente terminato prima di passare al prossimo comando lanciato in sequenza.
        ''' </summary>
        ''' <param name="CashDroIP">indirizzo IP della macchina cashDro</param>
        ''' <param name="name">User name per accedere al servizio CashDro</param>
        ''' <param name="password">Password associata al nome utente indicato</param>
        ''' <param name="posid">Codice del secondo dispositivo da utilizzare. Se assente usare 1</param>
        ''' <param name="posuser">Nome utente che sta effettuando l’operazione. Se assente usare ‘user’</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function TrasferimentoAlCassetto_2_2_9(ByVal CashDroIP As String, ByVal name As String,
                                         ByVal password As String, ByVal posid As String, ByVal posuser As String
                                         ) As String
            Dim ris As String = ""
            Try
                Dim parameterCommand As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=startOperation&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password) & "&&type=8" & "&&posid=" & ValoreQuery(posid) & "&&posuser=" & ValoreQuery(posuser)
                LastCmdExecDEBUG = CMD.TrasferimentoAlCassetto_2_2_9.ToString
                LastWebReqDEBUG = parameterCommand
                ris = CashDro.ExecuteGetRequest(parameterCommand)
            Catch ex As Exception
                ris = ""
                Throw ex
            End Try
            Return ris
        End Function
        ''' <summary>
        ''' Analogamente a quanto visto precedentemente anche il prelievo delle banconote depositato via bulk sarà affidato alla movimentazione manuale con ingresso all’interno del cashdro, vista l’impossibilità di rotazione automatica del denaro da parte di meccanica del dispositivo. Se il prelievo delle banconote viene lanciato senza specifica del taglio, il cashDro non conoscendo le singole quantita’ di ogni tipo all’interno dei supporti non ne permette la selezione. Se l’operazione e’ mirata ad uno specifico codice taglio allora al momento dell’apertura dello sportello il relativo recycler chiuderà lo shutter verso l’interno del cashdro per far posare le banconote di suo interesse all’interno e non respingerle nel bulk.
        ''' </summary>
        ''' <param name="CashDroIP">indirizzo IP della macchina cashDro</param>
        ''' <param name="name">User name per accedere al servizio CashDro</param>
        ''' <param name="password">Password associata al nome utente indicato</param>
        ''' <param name="posid">Codice del secondo dispositivo da utilizzare. Se assente usare 1</param>
        ''' <param name="posuser">Nome utente che sta effettuando l’operazione. Se assente usare ‘user’</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function PrelievoBanconoteCassetto_2_2_10(ByVal CashDroIP As String, ByVal name As String,
                                        ByVal password As String, ByVal posid As String, ByVal posuser As String
                                        ) As String
            Dim ris As String = ""
            Try
                Dim parameterCommand As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=startOperation&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password) & "&&type=10" & "&&posid=" & ValoreQuery(posid) & "&&posuser=" & ValoreQuery(posuser)
                LastCmdExecDEBUG = CMD.PrelievoBanconoteCassetto_2_2_10.ToString
                LastWebReqDEBUG = parameterCommand
                ris = CashDro.ExecuteGetRequest(parameterCommand)
            Catch ex As Exception
                ris = ""
                Throw ex
            End Try
            Return ris
        End Function
        ''' <summary>
        '''Come per il prelievo della banconote, anche le monete depositate sui tray verranno restituite via bulk e di conseguenza inserite attraverso movimentazione manuale.
        '''In questo caso non è possibile selezionare singole tipologie in quanto solo la quantità di monete viene considerata e non quella singola.
        '''L’operazione è specifica al prelievo delle monete contenute all’interno dei cashDro e verranno restituite al cassetto selezionato.
        ''' </summary>
        ''' <param name="CashDroIP">indirizzo IP della macchina cashDro</param>
        ''' <param name="name">User name per accedere al servizio CashDro</param>
        ''' <param name="password">Password associata al nome utente indicato</param>
        ''' <param name="posid">Codice del secondo dispositivo da utilizzare. Se assente usare 1</param>
        ''' <param name="posuser">Nome utente che sta effettuando l’operazione. Se assente usare ‘user’</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function PrelievoMoneteCassetto_2_2_11(ByVal CashDroIP As String, ByVal name As String,
                                        ByVal password As String, ByVal posid As String, ByVal posuser As String
                                        ) As String
            Dim ris As String = ""
            Try
                ' The same query shape as the note withdrawal, with only the type value changed.
                Dim parameterCommand As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=startOperation&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password) & "&&type=11" & "&&posid=" & ValoreQuery(posid) & "&&posuser=" & ValoreQuery(posuser)
                LastCmdExecDEBUG = CMD.PrelievoMoneteCassetto_2_2_11.ToString
                LastWebReqDEBUG = parameterCommand
                ris = CashDro.ExecuteGetRequest(parameterCommand)
            Catch ex As Exception
                ris = ""
                Throw ex
            End Try
            Return ris
        End Function
#End Region

#Region "Gestione operazione"
        ''' <summary>
        ''' Il comando di acquisizione di un identono può essere sfruttato per praticità anche come un messaggio di heartbeat. Per l’operazione prevede la necessità dei soliti parametri obbligatori e di un ulteriore parametro che indichi l’identificativo da marchiare. In risposta sarà fornito un OK qualora l’ID sia libero oppure non lo sia. L’attivazione di un polling mirato a verificare lo stato dell’opzione riflette la necessità di sapere se la rete sia attiva prima di lanciare l’operazione desiderata.
        ''' </summary>
        ''' <param name="CashDroIP">indirizzo IP della macchina cashDro</param>
        ''' <param name="name">User name per accedere al servizio CashDro</param>
        ''' <param name="password">Password associata al nome utente indicato</param>
        ''' <param name="posid">Codice del secondo dispositivo da utilizzare. Se assente usare 1</param>
        ''' <param name="posuser">Nome utente che sta effettuando l’operazione. Se assente usare ‘user’</param>
        ''' <param name="operationId">ID Univoco olfferto dal TS che identifica lo specifico comando</param>
        ''' <returns>Stringa Response di Cashdro</returns>
        Public Shared Function AcquisizioneIdOperazione_2_3(ByVal CashDroIP As String, ByVal name As String,
                                        ByVal password As String, ByVal posid As String, ByVal posuser As String,
        ByVal operationId As String
        ) As String
            Dim ris As String = ""
            Try
                ' No type is sent. The request is identified by the acknowledgeOperationId
                ' operation and the escaped operationId.
                Dim parameterCommand As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=acknowledgeOperationId&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password) & "&&posid=" & ValoreQuery(posid) & "&&posuser=" & ValoreQuery(posuser) & "&&operationId=" & ValoreQuery(operationId)
                LastCmdExecDEBUG = CMD.AcquisizioneIdOperazione_2_3.ToString
                LastWebReqDEBUG = parameterCommand
                ris = CashDro.ExecuteGetRequest(parameterCommand)
            Catch ex As Exception
                ris = ""
                Throw ex
            End Try
            Return ris
        End Function
#End Region

#Region "Query e statistiche"
        ''' <summary>
        ''' Lanciando il comando sarà infatti possibile capire se le operazioni aperte siano terminate oppure no. Il funzionamento e’ semplice: specificato il parametro operationId sarà restituito lo stato dell’operazione ed informazioni quali valuta, quantità già inserita ed il totale da raggiungere. In questo momento anche i totali scambiati saranno aggiornati alla valuta selezionata ad inizio operazione
        ''' </summary>
        ''' <param name="CashDroIP">indirizzo IP della macchina cashDro</param>
        ''' <param name="name">User name per accedere al servizio CashDro</param>
        ''' <param name="password">Password associata al nome utente indicato</param>
        ''' <param name="operationId">ID Univoco olfferto dal TS che identifica lo specifico comando</param>
        ''' <returns>ID Univoco offerto dal cashDro &lt;!--[CDATA[{ "operation": {"operationidAs": "0", "batchid": "", "state": "5", 
        ''' "total": "-138220", "totalin": "0", "totalout": "2130000", "type": "17", "datefinish": "--/--/----", "hourfinish": "--", 
        ''' "amountchangenotavailable": "", "totalrounded": "-138200", "error": "No será posible el transfe rinventar io al casete porque no 
        ''' hay suficiente", "posuser": "user", "posid": "1", "progressPartial": "", "progressTotal": "0", 
        ''' "aliasid": "...", "canceled": "0", "userId": "...", 
        ''' "userName": "...", "roundValue": "100"}, "withError": "1"}]]--&gt;
        ''' Errore: FALSE</returns>
        ''' <remarks>state # online | 1 = APERTA; 2 = CHIUSA; 3 = ACCETTATA; 4 = ANNULLATA; 5 = ERRORE; 6 = CUSTOM</remarks>
        Public Shared Function StatoIdOperazione_2_4(ByVal CashDroIP As String, ByVal name As String,
                                        ByVal password As String, ByVal operationId As String
                                        ) As String
            Dim ris As String = ""
            Try
                ' Unlike the startOperation calls, askOperation sends no posid or posuser, only
                ' the credentials and the operationId to query.
                Dim parameterCommand As String = "https://" & CashDroIP & "/Cashdro3WS/index.php?operation=askOperation&&name=" & ValoreQuery(name) & "&&password=" & ValoreQuery(password) & "&&operationId=" & ValoreQuery(operationId)
                LastCmdExecDEBUG = CMD.StatoIdOperazione_2_4.ToString
                LastWebReqDEBUG = parameterCommand
                ris = CashDro.ExecuteGetRequest(parameterCommand)
            Catch ex As Exception
                ris = ""
                Throw ex
            End Try
            Return ris
        End Function

#End Region

#End Region

    End Class


#End Region

End Class
