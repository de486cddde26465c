Imports EldeRa

''' <summary>
''' Wraps MoneyCardManager and keeps the data and permitted commands of the last inserted card. Each
''' command checks its permission flag and the plant parameters, writes, clears the card state and
''' restarts the manager.
''' </summary>
Public Class DISPOSITIVO_CALLANIACardManager
    Implements IDisposable

    'Classe CardsManager - codice preso dalla libreria ELDERA

    Dim pelralinConnesso As Boolean = False

    Dim tipologiaCards As Byte = 0 '0-indifferente 2-FedeltÓ 3-Vip 4-Dipendenti
    Dim plantCode As String
    Dim plantFinal As String

    'Variabile con dati sulla carta inserita
    Public CartaVergine As Boolean = False 'SMARTCARD Ó vergine?
    Public CartaPELRALIN As Boolean = False 'SMARTCARD Ó pelralin?
    Public CartaSaldoAttuale As Double = 0 'Importo contenuto nella smartcard
    Public CartaAmmontareMassimo As Double = 0
    Public CartaIdTipo As Integer = 0 'ID interno cliente
    Public CartaTipo As EldeRa.CardType
    Public CartaCustomerID As Integer = 0 'ID Customer
    Public CartaBarcode As String = "" 'Barcode carta
    Public CartaScadenza As Date = New Date 'Scadenza carta

    'Variabili per gestire l'azione sulla carta
    Dim consentiSCRIVICARTAFIDELITY As Boolean = False
    Dim consentiRIMBORSOCARTA As Boolean = False
    Dim consentiSCRIVICARTAVIP As Boolean = False
    Dim consentiPAGACARTA As Boolean = False
    Dim consentiFORMATTA As Boolean = False

    ' Internal members
    Friend WithEvents cardsManager As New MoneyCardManager

    ' -------------------------------------------- PUBLIC METODI ----------------------------------------------

    Public Sub Inizializza(ByVal nomeProvider As String, pelralinDBConnection As String)

        Try

            'Resetto variabili temporanee di controllo dei dati della carta
            CartaResetParametri()

            'Serve per farmi capire se lpelralin, se connesso, deve essere disconnesso e riconnesso
            If pelralinConnesso Then cardsManager.Stop()
            pelralinConnesso = False

            Try

                ' Cleared before Initialize and read back only after Start. So if setup throws,
                ' both stay Nothing and every write command fails at the length check.
                plantCode = Nothing
                plantFinal = Nothing

                cardsManager.Initialize(nomeProvider, pelralinDBConnection, CType(tipologiaCards, SmartCardType), False, plantCode)
                cardsManager.Start()

                ' Set as soon as Start succeeds. Dispose and the write
                ' commands call Stop only when this is True.
                pelralinConnesso = True

                plantCode = cardsManager.GetSystemSetting("PlantCode")
                plantFinal = cardsManager.GetSystemSetting("PlantFinal")

            Catch ex As Exception
                ' The SDK error detail is replaced by this message. pelralinConnesso is True only
                ' if Start succeeded, so Dispose calls Stop only for a started manager.
                Throw New Exception("Connsessione PELRALIN non riuscita.")
            End Try

        Catch ex As Exception
            Throw ex

        End Try

    End Sub

    Private Sub CartaResetParametri()
        Try

            'Carta all'inserimento
            CartaVergine = False
            CartaPELRALIN = False
            CartaSaldoAttuale = 0
            CartaAmmontareMassimo = 0
            CartaIdTipo = 0
            ' Nothing sets the enum field to its zero value; this does not mean "no type".
            CartaTipo = Nothing
            CartaCustomerID = 0
            CartaBarcode = ""
            CartaScadenza = New Date

            'Carta autorizzazione esecuzione
            consentiSCRIVICARTAFIDELITY = False
            consentiRIMBORSOCARTA = False
            consentiSCRIVICARTAVIP = False
            consentiPAGACARTA = False
            consentiFORMATTA = False

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose

        Try

            'Dispongo per evitare doppie istanziazioni
            If pelralinConnesso Then cardsManager.Stop()
            ' Setting a WithEvents field to Nothing also unhooks the Handles methods. Any later
            ' call on this instance fails on the Nothing reference.
            cardsManager = Nothing

        Catch ex As Exception
            ' Errors while stopping are reported through the event and not thrown, so Dispose
            ' never throws.
            RaiseEvent CALLANIA_Errore(ex.Message)
        End Try
    End Sub

    ' ----------------------------------------------------------- EVENTI GENERATI DAL DISPOSITIVO ---------------------------------------------------------

    ' -------------------------------------------- BIND DEGLI EVENTI AI METODI ----------------------------------------------

    Public Event CALLANIA_CartaInserita(ByVal barcode As String)

    Public Event CALLANIA_CartaRimossa()

    Public Event CALLANIA_CartaVergineInserita()

    Public Event CALLANIA_Errore(ByVal errore As String)

    Public Event CALLANIA_Messaggio(ByVal messaggio As String)


    ''' <summary>
    ''' One-shot flag: while True, the next insertion of a non-blank card raises no
    ''' CALLANIA_CartaInserita and clears the flag. A blank-card insertion leaves it set.
    ''' CartaResetParametri never clears it.
    ''' </summary>
    Dim inibisciEventoCartaInserita As Boolean = False

    ''' <summary>
    ''' Scrittura carta
    ''' </summary>
    Private Sub cardsManager_SmartCardAdvancedInserted(ByVal e As SmartCardAdvancedInsertedEventArgs) Handles cardsManager.SmartCardAdvancedInserted

        Try

            'Resetto variabili temporanee di controllo dei dati della carta
            CartaResetParametri()

            '0 - Dati acquisiti
            If e.Validation = ValidationTypes.CardDataReaded Then

                'Memorizzo codice carta
                CartaTipo = e.CardType

                Select Case e.CardType

                    Case CardType.FidelityCard
                        CartaIdTipo = 2
                        consentiFORMATTA = True
                        consentiSCRIVICARTAFIDELITY = True
                        consentiRIMBORSOCARTA = True

                    Case CardType.VipBox
                        CartaIdTipo = 3
                        consentiFORMATTA = True
                        consentiSCRIVICARTAVIP = True
                        consentiPAGACARTA = True

                    ' Exiting here skips the lines below, so no permission flag is set and every
                    ' write command answers "Non consentito." until another card is inserted.
                    Case Else
                        RaiseEvent CALLANIA_Errore("Tipo carta non gestito.")
                        Exit Sub

                End Select

                CartaCustomerID = e.CustomerID
                CartaBarcode = cardsManager.GetCustomerCode(e.CustomerID)
                CartaScadenza = e.ExpirationDate

                CartaSaldoAttuale = e.Amount
                CartaAmmontareMassimo = e.MaxAmountAvailable

            End If

            '1 - Carta vergine
            If e.Validation = ValidationTypes.BlankCardInserted Then
                ' A blank card only gets the two write permissions. Refund, payment and format
                ' stay False.
                consentiSCRIVICARTAFIDELITY = True
                consentiSCRIVICARTAVIP = True
            End If

            'Processo altre carte che possono qualificare la smartcard
            CartaVergine = e.IsVirginCard
            CartaPELRALIN = e.IsPelraLinCard
            CartaTipo = e.CardType
            CartaBarcode = cardsManager.GetCustomerCode(e.CustomerID)

            'Genero eventi conseguenti
            If CartaVergine Then
                RaiseEvent CALLANIA_CartaVergineInserita()
            Else
                'POSSO DOVER SCARTARE L'EVENTO NEL CASO INSERISCO  CARTA "VERGINE" E "PROGRAMMO" - DEVO EVITARE RIINIZIALIZZAZIONE PELRALIN
                'Ó successo che nel programmarla l'evento veniva segnalato
                If inibisciEventoCartaInserita = False Then
                    RaiseEvent CALLANIA_CartaInserita(CartaBarcode)
                Else
                    ' Consumes the one-shot suppression, so the following insertion is reported
                    ' again.
                    inibisciEventoCartaInserita = False
                End If
            End If

        Catch ex As Exception
            RaiseEvent CALLANIA_Errore(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Arrivo degli errori smartcard
    ''' </summary>
    Private Sub cardsManager_SmartCardError(ByVal e As SmartCardErrorEventArgs) Handles cardsManager.SmartCardError
        Dim msg As String

        Try

            msg = "Exception type: " & e.ExceptionTypeName & vbNewLine & _
                      "Exception message: " & e.ExceptionMessage

            ' The inner exception lines are added only when the SDK reports an inner type name.
            If e.InnerExceptionTypeName <> "" Then
                msg = msg & vbNewLine & _
                          "Inner exception type: " & e.InnerExceptionTypeName & vbNewLine & _
                          "Inner exception message: " & e.InnerExceptionMessage
            End If
            RaiseEvent CALLANIA_Errore(msg)

        Catch ex As Exception
            RaiseEvent CALLANIA_Errore(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rilevata rimozione carta
    ''' </summary>
    Private Sub cardsManager_SmartCardRemoved(ByVal e As SmartCardRemovedEventArgs) Handles cardsManager.SmartCardRemoved

        Try
            'Resetto variabili temporanee di controllo dei dati della carta
            CartaResetParametri()

            'Evento tribberd
            RaiseEvent CALLANIA_CartaRimossa()

        Catch ex As Exception
            RaiseEvent CALLANIA_Errore(ex.Message)
        End Try
    End Sub

    ' -------------------------------------------- FUNZIONI CHE SEGUONO COMANDI ----------------------------------------------

    Public Sub SCRIVICARTAFIDELITY(ByVal importoRicarica As Double, barcode As String)
        Try

            'Se carta non in formato RICARICABILE/FEDELITY
            If consentiSCRIVICARTAFIDELITY = False Then
                RaiseEvent CALLANIA_Messaggio("Non consentito.")
                Exit Sub
            End If
            ' Or evaluates both sides. If Inizializza never succeeded, plantCode is Nothing and
            ' .Length throws, which the caller receives. plantCode is only checked here;
            ' plantFinal is what the SDK receives.
            If plantCode.Length <> 7 Or plantFinal.Length <> 4 Then
                RaiseEvent CALLANIA_Messaggio("Parametri installazione errati.")
                Exit Sub
            End If

            'Se ricarica o prima ricarica
            If CartaTipo <> EldeRa.CardType.FidelityCard And CartaVergine = False Then
                RaiseEvent CALLANIA_Messaggio("Carta inserita non Fidelity e non vergine.")
                Exit Sub
            End If

            'Se prima ricarica carta vergine
            If CartaVergine = True Then

                ' The barcode is required only when a blank card is created. Updates identify the
                ' card by CartaCustomerID.
                If barcode.Trim = "" Then
                    RaiseEvent CALLANIA_Messaggio("Barcode vuoto.")
                    Exit Sub
                End If

                ' Crea la carta a scadenza di default (ONE YEAR)
                cardsManager.CreateFidelityCardWithCustomerCode(plantFinal, plantFinal, _
                                                      DateAdd(DateInterval.Day, 365, Now), _
                                                      importoRicarica, "", "", barcode.Trim, False, _
                                                      TimeSerial(0, 0, 0), TimeSerial(23, 59, 0))

            Else
                'REVERIFICO STATO FEDELIY CARD
                If CartaTipo <> EldeRa.CardType.FidelityCard Then
                    RaiseEvent CALLANIA_Messaggio("Carta inserita non Fidelity.")
                    Exit Sub
                Else

                    'Abilito l'inibizione dell'eventoCartaInserita - per evitare conflitti Pelralin
                    inibisciEventoCartaInserita = True
                    'Effettuo scrittura
                    importoRicarica = CartaSaldoAttuale + importoRicarica
                    ' The SDK gets the full new balance, not the top-up, so the amount was added
                    ' to the balance read at insertion: 12.50 on the card plus a 20 top-up writes
                    ' 32.50. Each write also moves the expiry to 365 days from now.
                    cardsManager.UpdateFidelityCard(plantFinal, plantFinal, _
                                                   DateAdd(DateInterval.Day, 365, Now), _
                                                   importoRicarica, "", "", CartaCustomerID, _
                                                   False, TimeSerial(0, 0, 0), TimeSerial(23, 59, 0))
                End If

            End If


            'Resetto variabili temporanee di controllo dei dati della carta
            CartaResetParametri()

            'Esegue reset e reimportazione
            If pelralinConnesso Then cardsManager.Stop()
            ' Card data and permissions were cleared first, so no later command can act on the old
            ' values. They return only when the next insertion event fills them again. Start runs
            ' even when Stop was skipped.
            cardsManager.Start()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Refund is only allowed for a fidelity card. The SDK call receives only plantFinal.
    ''' </summary>
    Public Sub RIMBORSOCARTA()
        Try
            'Se carta non RICARICABILE/FEDELITY
            If consentiRIMBORSOCARTA = False Then
                RaiseEvent CALLANIA_Messaggio("Non consentito.")
                Exit Sub
            End If

            'Verifico tipo carta
            If CartaTipo <> EldeRa.CardType.FidelityCard Then
                RaiseEvent CALLANIA_Messaggio("Carta inserita non Fidelity.")
                Exit Sub
            End If
            If plantCode.Length <> 7 Or plantFinal.Length <> 4 Then
                RaiseEvent CALLANIA_Messaggio("Parametri installazione errati.")
                Exit Sub
            End If

            'Effettuo scrittura
            cardsManager.RefundCard(plantFinal)

            'Resetto variabili temporanee di controllo dei dati della carta
            CartaResetParametri()

            'Esegue reset e reimportazione
            If pelralinConnesso Then cardsManager.Stop()
            cardsManager.Start()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes the credit limit. On a blank card the starting balance is 0. On an existing VIP card,
    ''' UpdateVipCard gets 0 where PAGACARTA passes nuovoSaldo. Unlike the fidelity top-up, this
    ''' does not set the insertion-event flag.
    ''' </summary>
    Public Sub SCRIVICARTAVIP(ByVal fidoMassimo As Double, barcode As String)
        Try
            'Se carta non in formato VIP
            If consentiSCRIVICARTAVIP = False Then
                RaiseEvent CALLANIA_Messaggio("Non consentito.")
                Exit Sub
            End If
            If plantCode.Length <> 7 Or plantFinal.Length <> 4 Then
                RaiseEvent CALLANIA_Messaggio("Parametri installazione errati.")
                Exit Sub
            End If

            'Se ricarica o prima ricarica
            If CartaTipo <> EldeRa.CardType.VipBox And CartaVergine = False Then
                RaiseEvent CALLANIA_Messaggio("Carta inserita non Vip e non vergine.")
                Exit Sub
            End If

            'Se prima ricarica carta vergine
            If CartaVergine = True Then

                If barcode.Trim = "" Then
                    RaiseEvent CALLANIA_Messaggio("Barcode vuoto.")
                    Exit Sub
                End If

                ' Crea la carta a scadenza di default (ONE YEAR)
                cardsManager.CreateVipCardWithCustomerCode(plantFinal, plantFinal, _
                                                      DateAdd(DateInterval.Day, 365, Now), _
                                                      0, "", "", fidoMassimo, barcode.Trim, False, _
                                                      TimeSerial(0, 0, 0), TimeSerial(23, 59, 0))

            Else

                'REVERIFICO STATO VIP CARD
                If CartaTipo <> EldeRa.CardType.VipBox Then
                    RaiseEvent CALLANIA_Messaggio("Carta inserita non Vip.")
                    Exit Sub
                Else

                    'Effettuo scrittura
                    cardsManager.UpdateVipCard(plantFinal, plantFinal, _
                                               DateAdd(DateInterval.Day, 365, Now), _
                                               0, "", "", fidoMassimo, CartaCustomerID, _
                                               False, TimeSerial(0, 0, 0), TimeSerial(23, 59, 0))
                End If

            End If

            'Resetto variabili temporanee di controllo dei dati della carta
            CartaResetParametri()

            'Esegue reset e reimportazione
            If pelralinConnesso Then cardsManager.Stop()
            cardsManager.Start()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' nuovoSaldo is written as given. The caller computes it, and it is not checked against
    ''' fidoMassimo or the balance read from the card.
    ''' </summary>
    Public Sub PAGACARTA(ByVal fidoMassimo As Double, ByVal nuovoSaldo As Double)
        Try
            'Se carta non in formato VIP
            If consentiPAGACARTA = False Then
                RaiseEvent CALLANIA_Messaggio("Non consentito.")
                Exit Sub
            End If
            If CartaTipo <> EldeRa.CardType.VipBox Then
                RaiseEvent CALLANIA_Messaggio("Carta inserita non Vip.")
                Exit Sub
            End If

            If plantCode.Length <> 7 Or plantFinal.Length <> 4 Then
                RaiseEvent CALLANIA_Messaggio("Parametri installazione errati.")
                Exit Sub
            End If

            'Effettuo scrittura
            cardsManager.UpdateVipCard(plantFinal, plantFinal, _
                                      DateAdd(DateInterval.Day, 365, Now), _
                                      nuovoSaldo, _
                                       "", "", fidoMassimo, CartaCustomerID, False, _
                                       TimeSerial(0, 0, 0), TimeSerial(23, 59, 0))
            'Resetto variabili temporanee di controllo dei dati della carta
            CartaResetParametri()

            'Pelralin deve essere inibito, perchŔ, il prelievo da cassa viene gestito dal programma e, se lanosoft
            'viene attivata anchŔ lei prendendolo dalla smartcard, prende una denominazione da riportare in cassa,
            'anchŔ se non lo fa poi la GUI continuando a dare errore mancato deposito.
            inibisciEventoCartaInserita = True

            'Esegue reset e reimportazione
            If pelralinConnesso Then cardsManager.Stop()
            cardsManager.Start()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Allowed only after a fidelity or VIP card was read. A blank card never gets
    ''' consentiFORMATTA.
    ''' </summary>
    Public Sub FORMATTA()
        Try
            'Se formattazione non consentita
            If consentiFORMATTA = False Then
                RaiseEvent CALLANIA_Messaggio("Non consentito.")
                Exit Sub
            End If

            'Verifico tipo carta
            'Permetto a tutti di azzerare qualsiasi cosa eccetto vergine
            CartaVergine = False

            ' Fidelity and VIP fall through the empty case to the clear. Any other type exits
            ' after CartaVergine was already set to False.
            Select Case CartaTipo
                Case EldeRa.CardType.FidelityCard, EldeRa.CardType.VipBox
                Case Else
                    RaiseEvent CALLANIA_Messaggio("Tipo carta non valido (Vip o Fidelity)")
                    Exit Sub
            End Select

            'Formatto vergine
            cardsManager.ClearCard()

            'Resetto variabili temporanee di controllo dei dati della carta
            CartaResetParametri()

            'Esegue reset e reimportazione
            If pelralinConnesso Then cardsManager.Stop()
            cardsManager.Start()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
