''' <summary>
''' Process-wide settings holder. All state is Shared, so one call to Initialize loads the values
''' for the whole application, and every caller reads the same copy.
''' </summary>
Public Class AppParameters

#Region "Enumeratori Pubblici"

        ''' <summary>
        ''' These three start as empty strings. Fields without an initializer stay Nothing until
        ''' Initialize assigns them.
        ''' </summary>
        Public Shared _infoSec_Path As String = ""
        ''' <summary>
        ''' On a first load that fails at the display conversions, this field and its two neighbours
        ''' still read as empty strings, not Nothing, because Initialize reaches them only after
        ''' those conversions.
        ''' </summary>
        Public Shared _infoSec_Mdf As String = ""
        Public Shared _infoSec_Ldf As String = ""

        ''' <summary>
        ''' Public fields with read-only properties over them. Writing a field directly changes what
        ''' ProprietarioPIVA or ProprietarioCFIS returns.
        ''' </summary>
        Public Shared _proprietarioPIVA As String
        ''' <summary>
        ''' Initialize stores the codfiscale attribute text exactly as GetValue returns it, with no
        ''' trimming or format check, and the same holds for the PIVA field above.
        ''' </summary>
        Public Shared _proprietarioCFIS As String

#End Region

#Region "Enumeratori Privati"

        ''' <summary>
        ''' The four connection settings come from the serverdb and utentedb elements; being
        ''' Private, they change only inside Initialize and are read through Server, Database,
        ''' Utente and Password.
        ''' </summary>
        Private Shared _nomeServer As String
        Private Shared _nomeDatabase As String
        Private Shared _nomeUtente As String
        Private Shared _passwordUtente As String
        Private Shared _nomeProdotto As String
        Private Shared _versioneProdotto As String
        ''' <summary>
        ''' Filled late in the load, from the applicazione/path element text, and returned by the
        ''' Path property; it plays no part in locating the configuration file.
        ''' </summary>
        Private Shared _pathProdotto As String
        ''' <summary>
        ''' These owner fields are Public although they sit in the private region, so code outside
        ''' the class can overwrite the loaded values.
        ''' </summary>
        Public Shared _proprietario As String
        Public Shared _proprietarioIndirizzo As String
        Public Shared _proprietarioCitta As String
        Public Shared _proprietarioCAP As String
        Public Shared _proprietarioProvincia As String
        ''' <summary>
        ''' These four come from attributes of a single u88/export element; Nrivendita, not a
        ''' property named after the field, returns _NumRIv.
        ''' </summary>
        Private Shared _Deposito As String
        Private Shared _NumRIv As String
        Private Shared _Comune As String
        Private Shared _Titolare As String
        ''' <summary>
        ''' Loaded from the u88DataFax/export element, whose attribute names in the XPath use mixed
        ''' case ("Cognome", "Tel", "codiceCliente"); XPath matching is case-sensitive, so the
        ''' configuration must spell them exactly so.
        ''' </summary>
        Private Shared _Cognome_u88datafax As String
        Private Shared _Nome_u88datafax As String
        Private Shared _telefono_u88datafax As String
        Private Shared _codCliente_u88datafax As String
        ''' <summary>
        ''' The closing text and caption are two attributes of the same applicazione/msgchiusura
        ''' element.
        ''' </summary>
        Private Shared _testoChiusura As String
        Private Shared _captionChiusura As String

        ''' <summary>
        ''' Private and assigned last in Initialize; the properties that return them are spelled
        ''' ProprietarioBanca and ProprietarioIban.
        ''' </summary>
        Private Shared _proprietarioBANCA As String
        Private Shared _proprietarioIBAN As String

        ''' <summary>
        ''' Public as well; Radice and Azienda return these same fields.
        ''' </summary>
        Public Shared _radiceCodiceEntita As String
        Public Shared _radiceAzienda As String
        ''' <summary>
        ''' Kept as raw text with no conversion, unlike the display values, so any esercizio
        ''' attribute content loads without raising an error.
        ''' </summary>
        Private Shared _flagEsercizio As String

        ''' <summary>
        ''' Read from the idpostazione attribute of the same flags element that supplies the
        ''' esercizio, radice and azienda values.
        ''' </summary>
        Private Shared _codicePostazione As String
        ''' <summary>
        ''' Path and file name are held as two separate strings exactly as read; nothing here joins
        ''' them or checks that they exist.
        ''' </summary>
        Private Shared _percorsoLogista As String
        Private Shared _nomeFileLogista As String
        Private Shared _descrizioneResiduoBuonoPasto As String

        ''' <summary>
        ''' The only non-string settings: until a load reaches their conversions, _displayReset
        ''' stays False and _displayTime stays 0.
        ''' </summary>
        Private Shared _displayReset As Boolean
        Private Shared _displayTime As Integer
        Private Shared _display1RMess As String
        Private Shared _display2RMess As String

        ''' <summary>
        ''' Becomes True only at the end of a complete load. Check Inizializzato before relying on
        ''' any property.
        ''' </summary>
        Private Shared _fInizializzazione As Boolean = False

#End Region

        ''' <summary>
        ''' Each call rereads the whole file and overwrites the shared fields one by one in a fixed
        ''' order, then sets the completion flag; repeated calls are allowed and replace earlier
        ''' values field by field.
        ''' </summary>
        Public Shared Sub Initialize()

            Try

                ' The file path is built by plain concatenation with no separator added, so
                ' _VG_mainRoot must already end in one; for example "C:\App\" gives
                ' "C:\App\Configs\Impostazioni.xml", while "C:\App" would give
                ' "C:\AppConfigs\Impostazioni.xml".
                Dim xml As SostitutoHandlerXml = New SostitutoHandlerXml(_VG_mainRoot & "Configs\Impostazioni.xml")

                With xml

                    ' Every field is assigned as soon as its value is read, so if any GetValue
                    ' call throws, the fields before it hold new values and those after it keep
                    ' whatever they held before.
                    _nomeServer = .GetValue("//serverdb/@nome")
                    _nomeDatabase = .GetValue("//serverdb/@database")
                    _nomeUtente = .GetValue("//utentedb/@login")
                    _passwordUtente = .GetValue("//utentedb/@password")

                    _nomeProdotto = .GetValue("//applicazione/caption/text()")
                    _versioneProdotto = .GetValue("//applicazione/versione/text()")

                    ' The owner name is the text of the cliente element, while the address parts
                    ' and tax codes are its attributes, hence the text() and @ forms.
                    _proprietario = .GetValue("//cliente/text()")
                    _proprietarioIndirizzo = .GetValue("//cliente/@indirizzo")
                    _proprietarioCitta = .GetValue("//cliente/@citta")
                    _proprietarioCAP = .GetValue("//cliente/@cap")
                    _proprietarioProvincia = .GetValue("//cliente/@provincia")
                    ' Initialize writes these public fields, so any value set on them directly by
                    ' other code is replaced on the next load.
                    _proprietarioPIVA = .GetValue("//cliente/@piva")
                    _proprietarioCFIS = .GetValue("//cliente/@codfiscale")
                    _Deposito = .GetValue("//u88/export/@deposito")
                    _NumRIv = .GetValue("//u88/export/@numriv")
                    _Comune = .GetValue("//u88/export/@comune")
                    _Titolare = .GetValue("//u88/export/@titolare")

                    ' The element name here is u88DataFax, which differs from the u88 element used
                    ' for the export block above.
                    _Cognome_u88datafax = .GetValue("//u88DataFax/export/@Cognome")
                    _Nome_u88datafax = .GetValue("//u88DataFax/export/@Nome")
                    _telefono_u88datafax = .GetValue("//u88DataFax/export/@Tel")
                    _codCliente_u88datafax = .GetValue("//u88DataFax/export/@codiceCliente")

                    _testoChiusura = .GetValue("//applicazione/msgchiusura/@messaggio")
                    _captionChiusura = .GetValue("//applicazione/msgchiusura/@caption")

                    _flagEsercizio = .GetValue("//flags/@esercizio")
                    ' Both are stored as plain strings in public fields, so the Radice and Azienda
                    ' properties show any later direct write.
                    _radiceCodiceEntita = .GetValue("//flags/@radice")
                    _radiceAzienda = .GetValue("//flags/@azienda")

                    _codicePostazione = .GetValue("//flags/@idpostazione")

                    _pathProdotto = .GetValue("//applicazione/path/text()")

                    _percorsoLogista = .GetValue("//logista/export/@path")
                    _nomeFileLogista = .GetValue("//logista/export/@nomefile")

                    ' The three-level path buoni/pasti/residuo must exist in full for this text to
                    ' be found.
                    _descrizioneResiduoBuonoPasto = .GetValue("//buoni/pasti/residuo/text()")

                    ' These are the only conversions in the load. Text that CBool or CInt cannot
                    ' convert throws, and the whole load is then marked failed. Fields assigned
                    ' above keep their new values. For example, "True" or "1" gives True, and "5"
                    ' gives 5.
                    _displayReset = CBool(.GetValue("//displayReset/text()"))
                    ' _displayReset is assigned before CInt runs, so text such as "abc" here
                    ' leaves displayReset with its new value and displayTime with its old one;
                    ' empty text throws for both CBool and CInt, and CBool("0") gives False.
                    _displayTime = CInt(.GetValue("//displayTime/text()"))
                    ' Both message strings are read after the two conversions, so a conversion
                    ' failure leaves them at their previous values as well.
                    _display1RMess = .GetValue("//display1RMess/text()")
                    _display2RMess = .GetValue("//display2RMess/text()")

                    ' Read after the conversions above, so a conversion failure leaves these and
                    ' the bank fields at their previous values.
                    _infoSec_Path = .GetValue("//infoSec_Path/text()")
                    _infoSec_Mdf = .GetValue("//infoSec_Mdf/text()")
                    _infoSec_Ldf = .GetValue("//infoSec_Ldf/text()")

                    _proprietarioBANCA = .GetValue("//clienteBanca/text()")
                    _proprietarioIBAN = .GetValue("//clienteIban/text()")

                End With

                ' Reached only when every read and conversion above has succeeded.
                _fInizializzazione = True

            Catch ex As Exception

                ' No field is rolled back here. This flag is the only record of the failed load,
                ' and the exception still reaches the caller.
                _fInizializzazione = False

                ' The same exception object is thrown again, so the caller receives the original
                ' exception type and message after the flag has been cleared.
                Throw ex

            End Try

        End Sub

#Region "Proprieta' Pubbliche"

        ''' <summary>
        ''' Returns the last value that Initialize stored, or Nothing if no load has yet reached it;
        ''' the other string properties behave the same way.
        ''' </summary>
        Public Shared ReadOnly Property Server() As String
            Get
                Return _nomeServer
            End Get
        End Property

        Public Shared ReadOnly Property Database() As String
            Get
                Return _nomeDatabase
            End Get
        End Property

        Public Shared ReadOnly Property Utente() As String
            Get
                Return _nomeUtente
            End Get
        End Property

        Public Shared ReadOnly Property Password() As String
            Get
                Return _passwordUtente
            End Get
        End Property
        Public Shared ReadOnly Property ProprietarioPIVA() As String
            Get
                Return _proprietarioPIVA
            End Get
        End Property
        Public Shared ReadOnly Property ProprietarioCFIS() As String
            Get
                Return _proprietarioCFIS
            End Get
        End Property

        Public Shared ReadOnly Property Prodotto() As String
            Get
                Return _nomeProdotto
            End Get
        End Property

        Public Shared ReadOnly Property Versione() As String
            Get
                Return _versioneProdotto
            End Get
        End Property

        ''' <summary>
        ''' This is the product path read from the file, not the root used to find Impostazioni.xml.
        ''' </summary>
        Public Shared ReadOnly Property Path() As String
            Get
                Return _pathProdotto
            End Get
        End Property
        Public Shared ReadOnly Property Proprietario() As String
            Get
                Return _proprietario
            End Get
        End Property

        Public Shared ReadOnly Property ProprietarioIndirizzo() As String
            Get
                Return _proprietarioIndirizzo
            End Get
        End Property

        Public Shared ReadOnly Property ProprietarioCitta() As String
            Get
                Return _proprietarioCitta
            End Get
        End Property

        Public Shared ReadOnly Property ProprietarioCAP() As String
            Get
                Return _proprietarioCAP
            End Get
        End Property

        Public Shared ReadOnly Property ProprietarioProvincia() As String
            Get
                Return _proprietarioProvincia
            End Get
        End Property
        Public Shared ReadOnly Property ProprietarioBanca() As String
            Get
                Return _proprietarioBANCA
            End Get
        End Property

        Public Shared ReadOnly Property ProprietarioIban() As String
            Get
                Return _proprietarioIBAN
            End Get
        End Property

        Public Shared ReadOnly Property Deposito() As String
            Get
                Return _Deposito
            End Get
        End Property
        Public Shared ReadOnly Property Nrivendita() As String
            Get
                Return _NumRIv
            End Get
        End Property
        Public Shared ReadOnly Property Comune() As String
            Get
                Return _Comune
            End Get
        End Property
        Public Shared ReadOnly Property Titolare() As String
            Get
                Return _Titolare
            End Get
        End Property
        Public Shared ReadOnly Property Cognome_u88datafax() As String
            Get
                Return _Cognome_u88datafax
            End Get
        End Property
        ''' <summary>
        ''' Lower-case first letter, unlike Cognome_u88datafax; callers must use this exact name.
        ''' </summary>
        Public Shared ReadOnly Property nome_u88datafax() As String
            Get
                Return _Nome_u88datafax
            End Get
        End Property

        ''' <summary>
        ''' Returns the value loaded from the codiceCliente attribute.
        ''' </summary>
        Public Shared ReadOnly Property codice_cliente_u88datafax() As String
            Get
                Return _codCliente_u88datafax
            End Get
        End Property
        Public Shared ReadOnly Property tel_u88datafax() As String
            Get
                Return _telefono_u88datafax
            End Get
        End Property
        Public Shared ReadOnly Property TestoChiusura() As String
            Get
                Return _testoChiusura
            End Get
        End Property

        Public Shared ReadOnly Property CaptionChiusura() As String
            Get
                Return _captionChiusura
            End Get
        End Property

        Public Shared ReadOnly Property Esercizio() As String
            Get
                Return _flagEsercizio
            End Get
        End Property
        Public Shared ReadOnly Property Radice() As String
            Get
                Return _radiceCodiceEntita
            End Get
        End Property
        Public Shared ReadOnly Property Azienda() As String
            Get
                Return _radiceAzienda
            End Get
        End Property

        Public Shared ReadOnly Property Postazione() As String
            Get
                Return _codicePostazione
            End Get
        End Property

        Public Shared ReadOnly Property PercorsoLogista() As String
            Get
                Return _percorsoLogista
            End Get
        End Property

        Public Shared ReadOnly Property NomeFileLogista() As String
            Get
                Return _nomeFileLogista
            End Get
        End Property

        Public Shared ReadOnly Property DescResiduoBuonoPasto() As String
            Get
                Return _descrizioneResiduoBuonoPasto
            End Get
        End Property

        ''' <summary>
        ''' False both before any load and when the displayReset text converts to False;
        ''' Inizializzato tells the two cases apart only if the load completed.
        ''' </summary>
        Public Shared ReadOnly Property displayReset() As Boolean
            Get
                Return _displayReset
            End Get
        End Property

        ''' <summary>
        ''' 0 before any load has reached the CInt conversion, so a 0 here does not show that a
        ''' value was configured.
        ''' </summary>
        Public Shared ReadOnly Property displayTime() As Integer
            Get
                Return _displayTime
            End Get
        End Property

        Public Shared ReadOnly Property display1RMess() As String
            Get
                Return _display1RMess
            End Get
        End Property

        Public Shared ReadOnly Property display2RMess() As String
            Get
                Return _display2RMess
            End Get
        End Property

        ''' <summary>
        ''' False before Initialize runs and after a failed load. True only after a load that
        ''' completed.
        ''' </summary>
        Public Shared ReadOnly Property Inizializzato() As Boolean
            Get
                Return _fInizializzazione
            End Get
        End Property

#End Region

    End Class
