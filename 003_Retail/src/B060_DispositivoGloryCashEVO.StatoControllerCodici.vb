' Holds the controller's state code for the cash-device form and turns each change of it into a
' readable entry in the event list. It also declares the shared numeric and string codes the form
' uses for device status, operation results, unit numbers, inventory and collection requests, and
' receipt data. Setting statoController stores the code, looks up its description and passes it to
' AgglsbEventi when a logged case matches; any exception there goes to GestioneErrori.TraceErr and
' is not passed to the caller. The two collection-target properties read the configured device
' type each time they are accessed. CreateParams adds a class-style flag whenever the form's
' window is created.
Partial Public Class B060_DispositivoGloryCashEVO
    Inherits System.Windows.Forms.Form

#Region " PRIVATE "

    ''' <summary>
    ''' Codes are sparse and fall in ranges: -1 and 0 for form setup, 1–11 for connection, 45–60 for
    ''' payment and change, 95–100 for closing, 200–202 for inventory, 400–470 for refill and
    ''' cassette handling, 600–650 for archiving, and 1000–1020 for the change-amount flow.
    ''' </summary>
    Public Property statoController() As Integer
        Get
            ' Returns the last stored code, whether or not the setter found a description for it.
            Return _statoCONTROLLER
        End Get
        Set(ByVal value As Integer)
            ' The field is assigned before the lookup, so the new code is kept even if logging
            ' below throws.
            _statoCONTROLLER = value
            'AGGIORNO LA DESCRIZIONE DELLO STATO DEL DEVICE...
            Dim StatoDescrizione As String
            Try
                ' Used when no Case matches; such codes are stored but not logged, because only
                ' the listed cases call AgglsbEventi. For example, assigning 7 stores 7 and adds
                ' nothing to the event list.
                StatoDescrizione = "UNKNOWN STATE"
                Select Case _statoCONTROLLER
                    ' -1 and 0 set the text but never call AgglsbEventi, so the building and ready
                    ' states never reach the event list.
                    Case -1
                        StatoDescrizione = "Building form..."
                    Case 0
                        StatoDescrizione = "Form ready..."

                    ' Each case from here logs its description once per assignment, and the old
                    ' value is not checked. Assigning 11 twice therefore logs "PRONTO" twice.
                    Case 1
                        StatoDescrizione = "Connessione richiesta dal controller..."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 5
                        StatoDescrizione = "Connessione non riuscita."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 6 '.... E DOPO AVER CONCLUSO L'INVENTARIO DI BASE PER ESSERE SINCRONIZZATA CON IL DEVICE
                        StatoDescrizione = "Attesa decisione utente..."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 9
                        StatoDescrizione = "Device connesso e inventario aggiornato."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 10
                        StatoDescrizione = "Attesa registrazione eventi..."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 11
                        StatoDescrizione = "PRONTO"
                        Call AgglsbEventi(StatoDescrizione)
                    Case 45
                        StatoDescrizione = "Attesa abilitazione incasso..."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 50
                        StatoDescrizione = "Incasso abilitato."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 51
                        StatoDescrizione = "Attesa impostazione totale..."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 55
                        StatoDescrizione = "Totale impostato..."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 56
                        StatoDescrizione = "Attesa conferma impostazione totale..."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 60
                        StatoDescrizione = "Cambio in corso..."
                        Call AgglsbEventi(StatoDescrizione)

                    Case 95
                        StatoDescrizione = "Chiusura richiesta..."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 100
                        StatoDescrizione = "CHIUSO"
                        Call AgglsbEventi(StatoDescrizione)

                    Case 200
                        StatoDescrizione = "Richiesta inventario..."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 201
                        StatoDescrizione = "Aggiornamento inventario..."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 202
                        StatoDescrizione = "Stampa inventario..."
                        Call AgglsbEventi(StatoDescrizione)

                    Case 400
                        StatoDescrizione = "Ricarico da entrata..."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 450
                        StatoDescrizione = "Cassetto sbloccato..."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 460
                        StatoDescrizione = "Attesa sostituzione cassetto..."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 470
                        StatoDescrizione = "Ricarico da cassetto..."
                        Call AgglsbEventi(StatoDescrizione)

                    Case 600
                        StatoDescrizione = "Archiviazione in corso..."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 650
                        StatoDescrizione = "Verifica archiviazione in corso..."
                        Call AgglsbEventi(StatoDescrizione)

                    Case 1000
                        StatoDescrizione = "Incasso importo da cambiare..."
                        Call AgglsbEventi(StatoDescrizione)
                    Case 1010
                        StatoDescrizione = "Attesa chiusura incasso..."
                        Call AgglsbEventi(StatoDescrizione)

                    Case 1020

                        StatoDescrizione = "Impostazione tagli cambio..."
                        Call AgglsbEventi(StatoDescrizione)
                End Select

            Catch ex As Exception
                ' Exceptions, for example from AgglsbEventi, are traced with the global error root
                ' and mode and then absorbed, so assigning the property never throws.
                Call GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            End Try
        End Set
    End Property

#End Region





#Region " UTILITY "


    ''' <summary>
    ''' Status codes 0 to 18 are consecutive, 19 is not defined and OCCUPY jumps to 20. These are
    ''' Public Shared fields, not constants, so an assignment anywhere changes them for every
    ''' instance of the form.
    ''' </summary>
    Public Shared STATUS_CODE_INIT As Integer = 0
    Public Shared STATUS_CODE_IDLE As Integer = 1 '.............................................................................. IDLE
    Public Shared STATUS_CODE_CHANGE As Integer = 2 '............................................................................. Cambio
    Public Shared STATUS_CODE_DEPOSIT_WAIT As Integer = 3 '.................................................................... depositwait
    Public Shared STATUS_CODE_DEPOSIT_COUNTING As Integer = 4 ':................................................................... depositcounting
    Public Shared STATUS_CODE_DISPENSE As Integer = 5 '......................................................................... dispense
    Public Shared STATUS_CODE_DEPOSITREMOVWAIT As Integer = 6 '................................................................ depositremovwait
    Public Shared STATUS_CODE_DISPENSEREMOVWAIT As Integer = 7 '............................................................... dispenseremovwait
    Public Shared STATUS_CODE_RESET As Integer = 8 '............................................................................ Reset
    Public Shared STATUS_CODE_DEPOSITCANCEL As Integer = 9 '.................................................................... depositcancel
    Public Shared STATUS_CODE_CALCAMOUNT As Integer = 10 '...................................................................... calcamount
    Public Shared STATUS_CODE_CASHINCANCEL As Integer = 11 '..................................................................... cashincancel
    Public Shared STATUS_CODE_COLLECT As Integer = 12 '.......................................................................... collect
    Public Shared STATUS_CODE_ERROR As Integer = 13 '.................................................... (6 nella nuova DLL)..... error
    Public Shared STATUS_CODE_UPFARMA As Integer = 14 '.......................................................................... upfarma
    Public Shared STATUS_CODE_READLOG As Integer = 15 '.......................................................................... readlog
    Public Shared STATUS_CODE_WAITREPLENISH As Integer = 16 '................................................................... waitreplenish
    Public Shared STATUS_CODE_CALCREPLENISH As Integer = 17 '................................................................... Caricamento calcreplenish
    Public Shared STATUS_CODE_UNLOCKING As Integer = 18 '............................................................................. unlocking
    Public Shared STATUS_CODE_OCCUPY As Integer = 20 '............................................................................. Occupazione

#End Region


    'STATO EVENTI
    Public Shared FCC_SUCCESS As Integer = 0

    'STATO CONFERMA CAMBIO WINNER (SO 40%)...
    Public Shared FCC_CANCEL As Integer = 1
    ''' <summary>
    ''' Result codes are not one range: 0 is success, 1 and 9 are cancellations, 10 is a shortage,
    ''' and errors start at 11.
    ''' </summary>
    Public Shared FCC_SHORTAGE_CANCEL As Integer = 9

    'STATO CONFERMA PRELIEVI DI WINNER...
    Public Shared FCC_SHORTAGE As Integer = 10

    'GESTIONE EVENTI..
    Public Shared FCC_EXCLUSIVE_ERROR As Integer = 11 ' Exclusivity Error Occured When Exclusive Control Is Requested.
    ''' <summary>
    ''' Error codes jump from 12 to 32–34 and then to 99 and 100, so a check for failure cannot rely
    ''' on a single contiguous interval.
    ''' </summary>
    Public Shared FCC_INVENTORY_ERROR As Integer = 12 ' Inventory Error Occurs.( Full Accept due to Inventory Set)
    Public Shared FCC_VERIFICATION_ERROR As Integer = 32 ' Verification Error Occurs.( Full Accept due to Verification )
    Public Shared FCC_ILLEGAL_DENOMI_ERROR As Integer = 33 ' Illegal Denomination Error Occurs. (Full Accept due to Illegal Denomination Fix And False)
    Public Shared FCC_SHORTAGE_STK_ERROR As Integer = 34 ' Shortage Stacker Error Occurs.( Full Accept due to Shortage Stacker)
    Public Shared FCC_INTERNAL_ERROR As Integer = 99 ' FCC Internal Error Occurs.
    Public Shared FCC_MACHINE_ERROR As Integer = 100 ' Machine Error Occurs Or Some Other Fatal Error Occurs.


    'UNIT NUMBER GloryCashEVO -  RBW/RCW -------------------------------------------------------------

    'RBW
    Public Shared UNITNO_RBW_STK1 As Integer = 4043 '....................................................... Stacker 1
    ''' <summary>
    ''' RBW unit numbers run 4043–4045 for stackers and 4056–4060 for cassettes, with 4069 set
    ''' apart.
    ''' </summary>
    Public Shared UNITNO_RBW_STK2 As Integer = 4044 '....................................................... Stacker 2
    Public Shared UNITNO_RBW_STK3 As Integer = 4045 '....................................................... Stacker 3
    Public Shared UNITNO_RBW_CTGY1 As Integer = 4056 '...................................................... cassette 1
    Public Shared UNITNO_RBW_CTGY2 As Integer = 4057 '...................................................... cassette 2p
    Public Shared UNITNO_RBW_CTGY3 As Integer = 4058 '...................................................... cassette 3
    Public Shared UNITNO_RBW_CTGY4A As Integer = 4059 '..................................................... cassette 4
    Public Shared UNITNO_RBW_CTGY4B As Integer = 4060 '..................................................... cassette 5
    Public Shared UNITNO_RBW_CAPBIN As Integer = 4069 '..................................................... captebin

    'RCW
    Public Shared UNITNO_RCW_STK1 As Integer = 4043 '....................................................... Stacker 1
    Public Shared UNITNO_RCW_STK2 As Integer = 4044 '....................................................... Stacker 2
    Public Shared UNITNO_RCW_STK3 As Integer = 4045 '....................................................... Stacker 3
    Public Shared UNITNO_RCW_STK4 As Integer = 4046 '....................................................... Stacker 4
    Public Shared UNITNO_RCW_STK5 As Integer = 4047 '....................................................... Stacker 5
    Public Shared UNITNO_RCW_STK6 As Integer = 4048 '....................................................... Stacker 6
    ''' <summary>
    ''' Numbering skips 4049–4053 between stacker 6 and stacker 7.
    ''' </summary>
    Public Shared UNITNO_RCW_STK7 As Integer = 4054 '....................................................... Stacker 7
    Public Shared UNITNO_RCW_STK8 As Integer = 4055 '....................................................... Stacker 8
    Public Shared UNITNO_RCW_OVF As Integer = 4084 '........................................................ Overflow
    Public Shared UNITNO_RCW_MIX As Integer = 4165 '........................................................ Cambio


    'TIPO DEVICES......
    Public Shared DEVID_RBW100 As Integer = 1
    ''' <summary>
    ''' Device type codes start at 1, so 0 matches neither type.
    ''' </summary>
    Public Shared DEVID_RCW100 As Integer = 2


    'INVENTORY - QUERY 
    Public Shared FCC_REQ_All_INV As Integer = 0 ' All the inventory (Machine & Dispensary inventory)
    ''' <summary>
    ''' Inventory request codes run 0–3.
    ''' </summary>
    Public Shared FCC_REQ_MACHINE_INV As Integer = 1 ' Machine inventory
    Public Shared FCC_REQ_DISPENSABLE_INV As Integer = 2 ' Dispense inventory
    Public Shared FCC_REQ_CASSETTE_INV As Integer = 3 ' Inventory of cassettes

    'INVENTORY - RESPONSE
    Public Shared FCC_RES_BOTH_INV As Integer = 0
    ''' <summary>
    ''' Response codes are 0, 3 and 4, so a response value cannot be compared directly with the
    ''' request code that produced it.
    ''' </summary>
    Public Shared FCC_RES_MACHINE_INV As Integer = 3
    Public Shared FCC_RES_DISPENSABLE_INV As Integer = 4

    'GET STATE INFORMATION - REQUEST
    Public Shared FCC_REQ_GETST_WITHOUT_CASH As Integer = 0
    ''' <summary>
    ''' The request flag is 0 without cash and 1 with cash.
    ''' </summary>
    Public Shared FCC_REQ_GETST_WITH_CASH As Integer = 1

    'GET STATE INFORMATION - VERIFY OPTION CHEQUE
    Public Shared FCC_REQ_GETST_VERIFY_OFF As Integer = 0
    ''' <summary>
    ''' Request and response verify options share the same 0/1 values.
    ''' </summary>
    Public Shared FCC_REQ_GETST_VERIFY_ON As Integer = 1
    Public Shared FCC_RES_GETST_VERIFY_OFF As Integer = 0
    Public Shared FCC_RES_GETST_VERIFY_ON As Integer = 1

    'COLLECTION - MIXED OR NOT
    Public Shared FCC_REQ_COLLECTION_MIX_OFF As Integer = 0
    ''' <summary>
    ''' The mixed-collection flag is 0 for off and 1 for on.
    ''' </summary>
    Public Shared FCC_REQ_COLLECTION_MIX_ON As Integer = 1

    'COLLECTION - CASH INFO
    Public Shared FCC_REQ_COLLECTION_CASH_INFO As Integer = 5


#Region " CODICI PER GESTIRE LA STAMPA "

    'INFORMAZIONI PER LO SCONTRINO.......
    '.........................................
    Public Shared CURRENCY_TYPE_OTHER As Integer = 0
    ''' <summary>
    ''' Currency types run 0–5, with 0 as the catch-all "other".
    ''' </summary>
    Public Shared CURRENCY_TYPE_NOTE As Integer = 1
    Public Shared CURRENCY_TYPE_COIN As Integer = 2
    Public Shared CURRENCY_TYPE_CREDIT As Integer = 3
    Public Shared CURRENCY_TYPE_CHECK As Integer = 4
    Public Shared CURRENCY_TYPE_COUPON As Integer = 5

    ''' <summary>
    ''' Collection print types start at 1.
    ''' </summary>
    Public Shared COLLECT_PRTL_TYPE_CASH As Integer = 1
    Public Shared COLLECT_PRTL_TYPE_FILE As Integer = 2

    'NOMI DELLE CASSE DEL DEVICE OEM...
    '...................................

    Public Shared COLLECT_CAS_NAME_NOTE As String = "CST"
    ''' <summary>
    ''' Fixed cassette names for the note, coin and mixed units.
    ''' </summary>
    Public Shared COLLECT_CAS_NAME_COIN As String = "COFB"
    Public Shared COLLECT_CAS_NAME_MIX As String = "MIX"

#End Region

    ''' <summary>
    ''' Five colours in fixed order, indexes 0 to 4; an index outside that range throws
    ''' IndexOutOfRangeException. The array is Shared, so changing an element affects every form.
    ''' </summary>
    Public Shared bkColors As Color() = {Color.Red, Color.Yellow, Color.Green, Color.Aqua, Color.Blue}

    ''' <summary>
    ''' WinForms reads this property when it creates the window handle, so the change applies to
    ''' each newly created handle and not to one that already exists.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' Starting from the base CreateParams keeps every style the Form already sets.
            Dim myCp As CreateParams = MyBase.CreateParams
            ' The Or adds the CP_NOCLOSE_BUTTON bits to the existing class style without clearing
            ' any other bits.
            myCp.ClassStyle = myCp.ClassStyle Or CP_NOCLOSE_BUTTON
            Return myCp
        End Get
    End Property

    ''' <summary>
    ''' Recomputed on every read from the configured type description, upper-cased before matching.
    ''' "ci5" or "CI5" gives 1, and any other value, such as "RBW", gives 0.
    ''' </summary>
    Public Shared ReadOnly Property FCC_REQ_COLLECTION_TO_CST() As Integer
        Get
            Dim result As Integer = 0
            ' ToUpper is called directly on the setting, so it must not be Nothing when this
            ' property is read.
            Select Case Libreria_Impostazioni._VG_GLORYCashEVO_TypeDescription.ToUpper
                Case "CI5"
                    result = 1
            End Select

            Return result
        End Get
    End Property

    Public Shared ReadOnly Property FCC_REQ_COLLECTION_TO_EXIT() As Integer
        Get
            ' The default is 3 and the CI5 case also sets 3, so the result is 3 for every
            ' configured type.
            Dim result As Integer = 3
            Select Case Libreria_Impostazioni._VG_GLORYCashEVO_TypeDescription.ToUpper
                ' As in FCC_REQ_COLLECTION_TO_CST, the comparison uses the upper-cased setting, so
                ' letter case in the configuration does not matter.
                Case "CI5"
                    result = 3
            End Select

            Return result
        End Get
    End Property
End Class
