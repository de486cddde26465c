''' <summary>
''' Base for vending connectors. Callers set the URIs, postazione and action, read _listacolonne_,
''' and then check _stato_ and _msg_.
''' </summary>
Public MustInherit Class VendingMachineWithWS

    ''' <summary>
    ''' Lista delle colonne
    ''' 'KEY: identificativo colonna
    ''' VALUE: informazioni eventuali che il distributore vuole visualizzare 
    '''         così da abilitare o meno la selezione della colonna
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public MustOverride ReadOnly Property _listacolonne_() As Dictionary(Of String, colonnaVendingMachineWithWS)

    Public MustOverride WriteOnly Property _uriStocks_() As String

    Public MustOverride WriteOnly Property _uriForSell_() As String

    Public MustOverride WriteOnly Property _postazione_() As String

    Public MustOverride ReadOnly Property _stato_() As Byte
    ''' <summary>
    ''' In LSRV and Evx, 0 reads live stock and any other value reads stored sales.
    ''' </summary>
    Public MustOverride WriteOnly Property _action_() As Byte
    Public MustOverride ReadOnly Property _msg_() As String

End Class
