' Generates an EAN code through a stored procedure and keeps the result for the caller. The caller
' sets the type, length and first character through the properties, then calls generaEan and reads
' _eanResult_. Only the type "numerico" is handled, and any other value, including the empty
' default, raises an exception. The procedure receives the length and first character and returns
' the code in @RESULT, or an error text in @MSG that is turned into an exception.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Public NotInheritable Class GenerazioneEan
    Implements IDisposable
    Private _eanType As String = String.Empty
    Private _eanlenght As Integer = 0
    Private _eanFirstChar As String = String.Empty

    Private _eanResult As String = String.Empty

    Public WriteOnly Property _eanType_() As String
        Set(ByVal value As String)
            _eanType = value
        End Set
    End Property

    Public WriteOnly Property _eanLenght_() As Integer
        Set(ByVal value As Integer)
            ' A length of 0 or any value above 20 is rejected here, so a stored length of 0 means
            ' the setter was never called.
            If value > 20 OrElse value = 0 Then
                Throw New Exception("Lunghezza impostata errata, deve essere compresa tra 1 e 20.")
            End If
            _eanlenght = value
        End Set
    End Property

    Public Property _eanFirstChar_() As String
        Get
            Return _eanFirstChar
        End Get
        Set(ByVal value As String)
            _eanFirstChar = value
        End Set
    End Property

    Public ReadOnly Property _eanResult_() As String
        Get
            Return _eanResult
        End Get
    End Property

    Public Sub generaEan()
        Try
            Select Case _eanType
                Case "numerico"
                    _eanResult = generaEanNumerico()
                Case Else
                    Throw New Exception("Tipologia di ean non supportata per la generazione Automatica.")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Function generaEanNumerico() As String

        generaEanNumerico = String.Empty
        Try
            Using cn As New SqlClient.SqlConnection(CNS(0))

                cn.Open()

                Dim cmd(3) As SqlClient.SqlParameter

                cmd(0) = GetPar__IN("@LENGHT", _eanlenght, SqlDbType.Int, 0)
                cmd(1) = GetPar__IN("@FIRSTCHAREAN", _eanFirstChar, SqlDbType.NVarChar, 1)
                ' The 20-character size of @RESULT matches the upper limit enforced by the length
                ' setter.
                cmd(2) = GetPar_OUT("@RESULT", String.Empty, SqlDbType.NVarChar, 20)
                cmd(3) = GetPar_OUT("@MSG", String.Empty, SqlDbType.NVarChar, 4000)

                EseguiSPInTransazione(cn, Nothing, "SP_NEW_BARCODES_GENERA_EAN_NUMERICO", cmd, 0)

                ' An empty @MSG means success, while any text is raised as the exception message
                ' and _eanResult is left unchanged.
                If CStr(cmd(3).Value) <> String.Empty Then Throw New Exception(CStr(cmd(3).Value))
                ' Spaces around the returned code are trimmed before it becomes the result.
                Return CStr(cmd(2).Value).Trim
            End Using

        Catch ex As Exception
            Throw ex

        End Try

    End Function

#Region " IDisposable Support "

    Private disposedValue As Boolean

    Protected Sub Dispose(ByVal disposing As Boolean)
        ' The flag makes every Dispose call after the first skip the forced collection.
        If Not Me.disposedValue Then

            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()

        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
