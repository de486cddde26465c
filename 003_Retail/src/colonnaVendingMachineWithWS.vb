''' <summary>
''' Holds the data of one vending-machine column as the loaders fill it: identifier, assigned
''' product code, EAN, current level and maximum level, plus an active flag. The properties store
''' and return values without any checks.
''' </summary>
Public NotInheritable Class colonnaVendingMachineWithWS
    Implements IDisposable

    Private _identificativo As String = String.Empty
    Private _codiceProdottoAssegnato As String = String.Empty
    Private _eanCodiceProdotto As String = String.Empty
    Private _level As Integer = 0
    ''' <summary>
    ''' Starts at -1. The live stock loaders keep a column only when this is 0 or more, so a
    ''' negative value drops the column.
    ''' </summary>
    Private _maxLevel As Integer = -1

    ''' <summary>
    ''' Starts True; none of the loaders in Evx or LSRV set it.
    ''' </summary>
    Private _attiva As Boolean = True

    Public Property _identificativo_() As String
        Get
            Return Me._identificativo
        End Get
        Set(ByVal value As String)
            Me._identificativo = value
        End Set
    End Property

    Public Property _codiceProdottoAssegnato_() As String
        Get
            Return Me._codiceProdottoAssegnato
        End Get
        Set(ByVal value As String)
            Me._codiceProdottoAssegnato = value
        End Set
    End Property

    Public Property _eanCodiceProdotto_() As String
        Get
            Return Me._eanCodiceProdotto
        End Get
        Set(ByVal value As String)
            Me._eanCodiceProdotto = value
        End Set
    End Property

    Public Property _level_() As Integer
        Get
            Return Me._level
        End Get
        Set(ByVal value As Integer)
            Me._level = value
        End Set
    End Property

    Public Property _maxLevel_() As Integer
        Get
            Return Me._maxLevel
        End Get
        Set(ByVal value As Integer)
            Me._maxLevel = value
        End Set
    End Property

    Public Property _attiva_() As Boolean
        Get
            Return Me._attiva
        End Get
        Set(ByVal value As Boolean)
            Me._attiva = value
        End Set
    End Property

#Region "IDispose"
    Private disposedValue As Boolean ' Per rilevare chiamate ridondanti

    ''' <summary>
    ''' The first call forces a full collection and waits for finalizers; later calls only set the
    ''' flag again.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()
        End If
        Me.disposedValue = True
    End Sub

    ' Questo codice è aggiunto da Visual Basic per implementare in modo corretto il modello Disposable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Non modificare questo codice. Inserire il codice di pulitura in Dispose(ByVal disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
