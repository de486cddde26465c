' Exposes a vending machine's columns as a dictionary keyed by column id, picking the loader from
' _action. The caller first sets _action_ and _postazione_, then reads _listacolonne_. Each time
' it is read, it calls stocks() when _action is 0 and storedSells() otherwise, and _stato_ and
' _msg_ then describe the outcome. Only storedSells() resets the shared _stato, so after stocks()
' the status still reflects the previous storedSells() run.
#Region "Imports"
Imports Retail.Libreria_Impostazioni
Imports Retail.GestioneDB
Imports System.Data.SqlClient
#End Region

Public Class Automatika
    Inherits VendingMachineWithWS
    Implements IDisposable

#Region "Private var"

    'potrà essere url x il post delle qta o url x post vendite
    Private _uriStocks As String = String.Empty

    'potrà essere server temporaneo in LAN x ricevere msg della vending
    Private _uriForSell As String = String.Empty

    Private _msg As String = String.Empty

    'ok/errore,
    Private _stato As Byte = 0

    'x sapere che lavoro deve fare
    Private _action As Byte = 0

    Private _postazione As String = String.Empty

#End Region


#Region "override"

    ''' <summary>
    ''' Any value other than 0 makes _listacolonne_ load stored sells; the field starts at 0, so an
    ''' unset action loads stocks.
    ''' </summary>
    Public Overrides WriteOnly Property _action_() As Byte
        Set(ByVal value As Byte)
            _action = value
        End Set
    End Property

    Public Overrides WriteOnly Property _postazione_() As String

        Set(ByVal value As String)
            _postazione = value
        End Set
    End Property

    Public Overrides WriteOnly Property _uriStocks_() As String

        Set(ByVal value As String)
            _uriStocks = value
        End Set
    End Property


    Public Overrides WriteOnly Property _uriForSell_() As String

        Set(ByVal value As String)
            _uriForSell = value
        End Set
    End Property

    ''' <summary>
    ''' Each read reruns the chosen loader and returns a fresh dictionary, so keep the result rather
    ''' than reading the property repeatedly. Example: _action 2 falls into Case Else and queries
    ''' the database.
    ''' </summary>
    Public Overrides ReadOnly Property _listacolonne_() As System.Collections.Generic.Dictionary(Of String, colonnaVendingMachineWithWS)


        Get

            Select Case _action

                Case 0 'inserimento rifornimento

                    Return stocks()

                Case Else

                    Return storedSells()


            End Select


        End Get

    End Property

    Public Overrides ReadOnly Property _stato_() As Byte
        Get
            Return _stato
        End Get
    End Property

    Public Overrides ReadOnly Property _msg_() As String
        Get

            ' This class sets _stato to 1 (any exception) or 2 (WebException), and
            ' storedSells() resets it to 0 before each load. With _stato 0 the stored text, initially empty, is
            ' returned.
            Select Case _stato

                Case 1
                    _msg = "Errore Comunicazione Vending"

                Case 2
                    _msg = "Vending Machine non raggiungibile"

            End Select

            ' Because _msg is never cleared, the last error text is returned even after _stato
            ' goes back to 0.
            Return _msg

        End Get
    End Property


#End Region

    ''' <summary>
    ''' Returns a new empty dictionary and leaves _stato untouched, so its value is whatever the
    ''' last storedSells() call set.
    ''' </summary>
    Private Function stocks() As System.Collections.Generic.Dictionary(Of String, colonnaVendingMachineWithWS)

        Dim lista As System.Collections.Generic.Dictionary(Of String, colonnaVendingMachineWithWS) = Nothing

        Try

            lista = New Dictionary(Of String, colonnaVendingMachineWithWS)

        Catch ex As Net.WebException

            _stato = 2

            lista.Clear()

            'traccio errore
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)

        Catch ex As Exception

            _stato = 1

            lista.Clear()

            'traccio errore
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)

        End Try

        Return lista

    End Function

    ''' <summary>
    ''' Fetches the station's columns through a stored procedure into a DataTable and converts each
    ''' row to a column object, keyed by its COLONNA text.
    ''' </summary>
    Private Function storedSells() As System.Collections.Generic.Dictionary(Of String, colonnaVendingMachineWithWS)

        Dim lista As System.Collections.Generic.Dictionary(Of String, colonnaVendingMachineWithWS) = Nothing

        Dim DTListStoredSells As New DataTable("T")

        Try

            ' Cleared at the start of every stored-sells load so a past failure does not linger in
            ' _stato_.
            _stato = 0

            lista = New Dictionary(Of String, colonnaVendingMachineWithWS)

            ' The connection is disposed at End Using, before the loop; the filled DataTable keeps
            ' its rows, so the mapping works without it.
            Using connectionDB As New SqlConnection(GestioneDB.CNS(0))
                connectionDB.Open()

                Dim arPar(0) As SqlClient.SqlParameter
                arPar(0) = GetPar__IN("@CODPOSTAZIONE", _postazione, SqlDbType.NChar, 10)

                'tabella con le colonne da svuotare
                GestioneDB.FillDataTableBySPInTransazione(connectionDB, Nothing, "SP_AUTOMATIKA_SELECT_STORED_SELLS", arPar, DTListStoredSells)

            End Using

            ' An empty result leaves the dictionary empty with _stato 0; since a failure also
            ' returns an empty dictionary, only _stato_ tells the two apart.
            For Each drow As DataRow In DTListStoredSells.Rows

                Using newColonnaInVendingMachine As New colonnaVendingMachineWithWS


                    With newColonnaInVendingMachine

                        ._identificativo_ = drow("COLONNA").ToString

                        'quantità da vendere
                        ._level_ = CInt(drow("QTA"))

                        'prodotto da vendere x quella colonna
                        ._codiceProdottoAssegnato_ = drow("CODPRODOTTO").ToString

                        ._eanCodiceProdotto_ = drow("EAN").ToString

                        'massimo quantitativo di prodotto x colonna
                        ._maxLevel_ = CInt(drow("MAXLEVEL"))

                        ' Add throws on a repeated COLONNA, and CInt throws on a NULL QTA or
                        ' MAXLEVEL; either sends control to the catch, which discards the whole
                        ' list.
                        lista.Add(drow("COLONNA").ToString, newColonnaInVendingMachine)

                    End With

                End Using

            Next


        Catch ex As Exception

            ' Every failure in this load, including network or database errors, reports 1 rather
            ' than 2.
            _stato = 1

            lista.Clear()

            'traccio errore
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)

        End Try

        Return lista

    End Function

    Public Function InsertSell() As String


        Dim er As String = ""

        Try

            'x ora non lib VM di Automatika usiamo solo come carica stock

        Catch ex As Exception

            _stato = 1

            'traccio errore
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)

        End Try

        Return er

    End Function

#Region " IDisposable Support "
    Private disposedValue As Boolean ' Per rilevare chiamate ridondanti

    ''' <summary>
    ''' Runs a forced garbage collection and waits for finalizers; disposedValue makes later calls
    ''' skip it.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then

            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()

        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Suppresses finalization of this instance once it has been disposed explicitly.
        GC.SuppressFinalize(Me)
    End Sub

#End Region


End Class
