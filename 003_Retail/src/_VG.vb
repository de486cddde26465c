''' <summary>
''' Holds application-wide paths and database settings in shared state. INIT must run first: it
''' stores the startup path, derives the main root by climbing parent folders, and fills the
''' settings table through DB_Init. Each setting is an ImpGlo entry stored at the index of its
''' DB_Elenco member. The DB property reads or writes that entry's value by enum member.
''' </summary>
Public NotInheritable Class _VG

#Region "Percorsi e Paths Principali"
    Public Shared _startupPath As String = ""
    Public Shared _mainRoot As String = ""

    Private Shared _oldXMLPath As String = ""
#End Region

#Region "Dichiarazione Variabili Impostazioni"
#Region "Enumerazione Variabili"
    Public Enum DB_Elenco As Integer
        Server
        Database
        Utente
        Password
    End Enum
#End Region

#Region "Struttura Variabili"
    ''' <summary>
    ''' One setting with its identifier, name, access level, restart flag, type code and default.
    ''' The current value starts from the default and is replaced by "TEST" whenever a non-blank
    ''' PathXML is given.
    ''' </summary>
    Private Class ImpGlo
        Public Sub New(ID As Integer, Nome As String, Accessibilita As Integer, RiavvioRichiesto As Boolean, Tipo As Byte, ValoreDEF As Object, Optional PathXML As String = "")
            Try
                With Me
                    ._ID = ID
                    ._Nome = Nome
                    ._Accessibilita = Accessibilita
                    ._RiavvioRichiesto = RiavvioRichiesto
                    ._Tipo = Tipo
                    ._ValoreDEF = ValoreDEF
                    ._Valore = ValoreDEF
                    ._PathXML = PathXML
                End With
                If PathXML.Trim <> "" Then
                    _Valore = "TEST"
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Private _ID As Integer
        Private _Nome As String
        Private _Accessibilita As Integer = 128
        Private _RiavvioRichiesto As Boolean = True
        Private _Tipo As Byte = 0
        Private _ValoreDEF As Object
        Private _Valore As Object
        Private _PathXML As String = ""

        Public Property Value() As Object
            Get
                Return _Valore
            End Get
            Set(value As Object)
                Try
                    _Valore = value
                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property
    End Class
#End Region

#Region "Inizializzazione"
    Public Shared Sub INIT(startupPath As String)
        Try
            _startupPath = startupPath
            ' Both lines append a backslash, so _mainRoot always ends in a separator.
            _mainRoot = IO.Directory.GetParent(_startupPath).Parent.FullName & "\"
            _mainRoot = IO.Directory.GetParent(_mainRoot).Parent.FullName & "\"

            _oldXMLPath = "???"

            DB_Init()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The enum has four values, so GetUpperBound(0) is 3. A VB array declared with bound 3 has
    ''' four slots, indices 0 to 3, one per DB_Elenco member.
    ''' </summary>
    Private Shared DB_Imp(System.Enum.GetValues(GetType(DB_Elenco)).GetUpperBound(0)) As ImpGlo

    Private Shared Sub DB_Init()
        Try
            DB_Imp(DB_Elenco.Server) = New ImpGlo(1000, "DB_Server", 255, True, 0, ".", "ioioioi")
            DB_Imp(DB_Elenco.Database) = New ImpGlo(1001, "DB_Database", 255, True, 0, "BELNEZA_H", "ioioioi")
            DB_Imp(DB_Elenco.Utente) = New ImpGlo(1002, "DB_Utente", 255, True, 0, "sa", "ioioioi")
            DB_Imp(DB_Elenco.Password) = New ImpGlo(1003, "DB_Password", 255, True, 0, "<DB_PASSWORD>", "ioioioi")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#End Region

#Region "PROPRIETà"
    ''' <summary>
    ''' Until INIT has filled the slots they are Nothing, so reading or writing this property
    ''' earlier throws a NullReferenceException.
    ''' </summary>
    Public Shared Property DB(ByVal Imp As DB_Elenco)
        Get
            Return DB_Imp(Imp).Value
        End Get
        Set(value)
            DB_Imp(Imp).Value = value
        End Set
    End Property

#End Region

End Class
