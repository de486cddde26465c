' Holds the reorder parameters of one article, keyed by its code, in public fields.
' ValorizzaEntitaDaDB fills them from the output parameters of
' SP_SELECT_PARAMETRI_ORDINE_ARTICOLO, InserisciEntitaNelDB sends them all to the insert
' procedure, and EliminaEntitaDalDB deletes by code alone. Each database method opens its own
' connection and hands it to KillConn when done, so these calls never share a transaction. The
' copy constructor and CopiaOggetto duplicate every field, so an edited copy can be discarded.
Imports System.Data.SqlClient

Public Class Entita_StrutturaRiordinoArticolo
    Public _codice As String
    Public _denominazione As String

    Public _lottoMinimo As Decimal
    Public _tipoCalcolo As Integer
    Public _quantitaFissa As Decimal
    Public _livelloGiacenza As Decimal
    Public _quantitaFissaLivello As Decimal
    Public _scorta As Decimal
    Public _giorniScorta As Decimal

    ''' <summary>
    ''' With recupera False only the code and name are kept and every numeric field stays 0, so an
    ''' object can be built and filled in memory before insertion.
    ''' </summary>
    Sub New(ByVal codice As String, ByVal denominazione As String, Optional ByVal recupera As Boolean = True)
        Try
            ' Nothing becomes "", so the empty-code guards in the database methods also cover a
            ' missing code.
            Me._codice = IIf(IsNothing(codice), "", codice)
            Me._denominazione = IIf(IsNothing(denominazione), "", denominazione)

            ' inizializza...
            Call Me.ResetOggetto()

            If recupera = True Then
                Call Me.ValorizzaEntitaDaDB()
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Every field is copied; a Nothing source raises an exception when its first field is read,
    ''' and it is thrown again.
    ''' </summary>
    Sub New(ByVal sorgente As Entita_StrutturaRiordinoArticolo)
        Try
            With Me
                ._codice = sorgente._codice
                ._denominazione = sorgente._denominazione

                ._lottoMinimo = sorgente._lottoMinimo
                ._tipoCalcolo = sorgente._tipoCalcolo
                ._quantitaFissa = sorgente._quantitaFissa
                ._livelloGiacenza = sorgente._livelloGiacenza
                ._quantitaFissaLivello = sorgente._quantitaFissaLivello
                ._scorta = sorgente._scorta
                ._giorniScorta = sorgente._giorniScorta

            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites all fields, code and name included, so after the call this object refers to the
    ''' source's article.
    ''' </summary>
    Sub CopiaOggetto(ByVal sorgente As Entita_StrutturaRiordinoArticolo)
        Try
            With Me
                ._codice = sorgente._codice
                ._denominazione = sorgente._denominazione

                ._lottoMinimo = sorgente._lottoMinimo
                ._tipoCalcolo = sorgente._tipoCalcolo
                ._quantitaFissa = sorgente._quantitaFissa
                ._livelloGiacenza = sorgente._livelloGiacenza
                ._quantitaFissaLivello = sorgente._quantitaFissaLivello
                ._scorta = sorgente._scorta
                ._giorniScorta = sorgente._giorniScorta

            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub ResetOggetto()
        Try
            With Me
                ._lottoMinimo = 0
                ._tipoCalcolo = 0
                ._quantitaFissa = 0
                ._livelloGiacenza = 0
                ._quantitaFissaLivello = 0
                ._scorta = 0
                ._giorniScorta = 0
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Only an exactly empty code is skipped; a code made of spaces is still sent to the procedure.
    ''' </summary>
    Public Sub ValorizzaEntitaDaDB()
        If Me._codice = "" Then Return

        Dim conn As New SqlConnection
        Dim par() As SqlParameter

        Try
            conn.ConnectionString = CNS
            conn.Open()

            Const k_SPNAME As String = "SP_SELECT_PARAMETRI_ORDINE_ARTICOLO"

            ReDim par(7)
            par(0) = GetPar__IN("@codarticolo", Me._codice, SqlDbType.NChar, 16)
            ' The seven values come back as output parameters rather than as a row, with Float and
            ' TinyInt types that are converted into the Decimal and Integer fields.
            par(1) = GetPar_OUT("@lottominimo", 0, SqlDbType.Float, 0)
            par(2) = GetPar_OUT("@tipocalcolo", 0, SqlDbType.TinyInt, 0)
            par(3) = GetPar_OUT("@qtafissa", 0, SqlDbType.Float, 0)
            par(4) = GetPar_OUT("@livellogiac", 0, SqlDbType.Float, 0)
            par(5) = GetPar_OUT("@qtafissalivello", 0, SqlDbType.Float, 0)
            par(6) = GetPar_OUT("@scorta", 0, SqlDbType.Float, 0)
            par(7) = GetPar_OUT("@ggscorta", 0, SqlDbType.Float, 0)

            Call EseguiSPInTransazione(conn, Nothing, k_SPNAME, par, 0)

            With Me
                ' A DBNull output becomes 0: for example, a null @scorta leaves _scorta at 0,
                ' while 2.5 gives 2.5.
                ._lottoMinimo = IIf(IsDBNull(par(1).Value), 0, par(1).Value)
                ._tipoCalcolo = IIf(IsDBNull(par(2).Value), 0, par(2).Value)
                ._quantitaFissa = IIf(IsDBNull(par(3).Value), 0, par(3).Value)
                ._livelloGiacenza = IIf(IsDBNull(par(4).Value), 0, par(4).Value)
                ._quantitaFissaLivello = IIf(IsDBNull(par(5).Value), 0, par(5).Value)
                ._scorta = IIf(IsDBNull(par(6).Value), 0, par(6).Value)
                ._giorniScorta = IIf(IsDBNull(par(7).Value), 0, par(7).Value)

            End With

        Catch ex As Exception
            Throw ex
        Finally
            Call KillConn(conn)
        End Try
    End Sub

    Public Sub InserisciEntitaNelDB()
        ' An empty code is skipped without any error, so a caller sees no sign that nothing was
        ' written.
        If Me._codice = "" Then Return

        Dim conn As New SqlConnection
        Dim par() As SqlParameter

        Try
            conn.ConnectionString = CNS
            conn.Open()

            Const k_SPNAME As String = "SP_INSERT_PARAMETRI_ORDINE_ARTICOLO"

            ReDim par(7)
            par(0) = GetPar__IN("@codarticolo", Me._codice, SqlDbType.NChar, 16)
            ' Decimal fields are sent as parameters declared as Float.
            par(1) = GetPar__IN("@lottominimo", Me._lottoMinimo, SqlDbType.Float, 0)
            par(2) = GetPar__IN("@tipocalcolo", Me._tipoCalcolo, SqlDbType.TinyInt, 0)
            par(3) = GetPar__IN("@qtafissa", Me._quantitaFissa, SqlDbType.Float, 0)
            par(4) = GetPar__IN("@livellogiac", Me._livelloGiacenza, SqlDbType.Float, 0)
            par(5) = GetPar__IN("@qtafissalivello", Me._quantitaFissaLivello, SqlDbType.Float, 0)
            par(6) = GetPar__IN("@scorta", Me._scorta, SqlDbType.Float, 0)
            par(7) = GetPar__IN("@ggscorta", Me._giorniScorta, SqlDbType.Float, 0)

            Call EseguiSPInTransazione(conn, Nothing, k_SPNAME, par, 0)

        Catch ex As Exception
            Throw ex
        Finally
            Call KillConn(conn)
        End Try
    End Sub

    Public Sub EliminaEntitaDalDB()
        ' Deletion needs only the code; the numeric fields in memory are left as they are.
        If Me._codice = "" Then Return

        Dim conn As New SqlConnection
        Dim par() As SqlParameter

        Try
            conn.ConnectionString = CNS
            conn.Open()

            Const k_SPNAME As String = "SP_DELETE_PARAMETRI_ORDINE_ARTICOLO"

            ReDim par(0)
            par(0) = GetPar__IN("@codarticolo", Me._codice, SqlDbType.NChar, 16)

            Call EseguiSPInTransazione(conn, Nothing, k_SPNAME, par, 0)

        Catch ex As Exception
            Throw ex
        Finally
            Call KillConn(conn)
        End Try
    End Sub

End Class
