' Holds one customer record as public fields loaded by customer code from a stored procedure, and
' works out the customer's price variation. The constructor stores the code and resets every field
' to defaults, then loads from the database unless told not to. A failed load throws. Both
' variation methods apply the same priority: fixed discount, then percentage discount, then fixed
' surcharge, then percentage surcharge. Only the first non-zero one counts.
Imports System.Data.sqlclient
Public Class Entita_Cliente

    Public _codice As String

    Public _inOrdine As Boolean
    Public _nonInAutomatico As Boolean
    Public _denominazione As String
    Public _cognome As String
    Public _nome As String
    Public _via As String
    Public _codiceComune As String
    Public _telefono As String
    Public _codicePagamento As String
    Public _fax As String
    Public _cellulare As String
    Public _mail As String
    Public _codiceFiscale As String
    Public _partitaIva As String
    Public _nomeBreve As String
    Public _web As String
    Public _sconto As Decimal
    Public _maggiorazione As Decimal
    Public _aliquotaSconto As Decimal
    Public _aliquotaMaggiorazione As Decimal
    Public _denominazioneTipologia As String
    Public _note As String
    Public _dataDiNascita As Date
    Public _consentiVariazioneSuEsenti As Boolean

    ''' <summary>
    ''' With recupera False, the object keeps only the code and the defaults from ResetOggetto. With
    ''' True, a code with no database row makes the constructor throw.
    ''' </summary>
    Public Sub New(ByVal codice As String, Optional recupera As Boolean = True)
        Try
            _codice = codice

            ResetOggetto()

            If recupera Then
                ValorizzaEntitaDaDB()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub ResetOggetto()
        Try
            With Me
                ._inOrdine = False
                ._nonInAutomatico = False
                ._denominazione = ""
                ._cognome = ""
                ._nome = ""
                ._via = ""
                ._codiceComune = ""
                ._telefono = ""
                ._codicePagamento = ""
                ._fax = ""
                ._cellulare = ""
                ._mail = ""
                ._codiceFiscale = ""
                ._partitaIva = ""
                ._nomeBreve = ""
                ._web = ""
                ._sconto = 0
                ._maggiorazione = 0
                ._aliquotaSconto = 0
                ._aliquotaMaggiorazione = 0
                ._denominazioneTipologia = ""
                ._note = ""
                ' Nothing assigned to a Date gives Date.MinValue, which is also what a missing
                ' birth date becomes when loading.
                ._dataDiNascita = Nothing
                ._consentiVariazioneSuEsenti = False
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub ValorizzaEntitaDaDB()
        Dim cn As New SqlConnection
        Dim cms(0) As SqlParameter
        Dim dr As SqlClient.SqlDataReader = Nothing

        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            ' dr is filled by reference by the call below. It stays Nothing if that call throws,
            ' which is why the Finally block checks it.
            cms(0) = GetPar__IN("@code", _codice, SqlDbType.NChar, 16)

            FillReaderBySPInTransazione(cn, Nothing, "SP_SELECT_FULL_CLIENTE_FROM_CODICE", cms, dr)
            ' No rows raises an exception whose message contains the code. Every field keeps its
            ' previous value.
            If dr.HasRows Then
                ' Each row overwrites all fields, so if several rows come back the last one wins.
                While dr.Read
                    With Me
                        ._inOrdine = dr.Item("INORDINE")
                        ._nonInAutomatico = dr.Item("NONINAUTOMATICO")
                        ' Columns assigned directly must hold non-NULL values of a convertible
                        ' type, or the assignment throws. Only the four numeric columns and the
                        ' date column are guarded.
                        ._denominazione = dr.Item("DENOMINAZIONE")
                        ._cognome = dr.Item("COGNOME")
                        ._nome = dr.Item("NOME")
                        ._via = dr.Item("VIA")
                        ._codiceComune = dr.Item("CODICECOMUNE")
                        ._telefono = dr.Item("TELEFONO")
                        ._codicePagamento = dr.Item("CODICEPAGAMENTO")
                        ._fax = dr.Item("FAX")
                        ._cellulare = dr.Item("NUMEROCELLULARE")
                        ._mail = dr.Item("INDIRIZZOMAIL")
                        ._codiceFiscale = dr.Item("CODICEFISCALE")
                        ._partitaIva = dr.Item("PIVA")
                        ._nomeBreve = dr.Item("NOMEBREVE")
                        ._web = dr.Item("WEB")
                        ' IsNumeric is False for DBNull and for non-numeric text, so these fall
                        ' back to 0.
                        ._sconto = IIf(IsNumeric(dr.Item("SCONTO")), dr.Item("SCONTO"), 0)
                        ._maggiorazione = IIf(IsNumeric(dr.Item("MAGGIORAZIONE")), dr.Item("MAGGIORAZIONE"), 0)
                        ._aliquotaSconto = IIf(IsNumeric(dr.Item("ALIQSCONTO")), dr.Item("ALIQSCONTO"), 0)
                        ._aliquotaMaggiorazione = IIf(IsNumeric(dr.Item("ALIQMAGGIORAZIONE")), dr.Item("ALIQMAGGIORAZIONE"), 0)
                        ._denominazioneTipologia = dr.Item("TIPOLOGIECLIENTI")
                        ._note = dr.Item("NOTE")
                        ._dataDiNascita = IIf(IsDate(dr.Item("DATADINASCITA")), dr.Item("DATADINASCITA"), Nothing)
                        ._consentiVariazioneSuEsenti = dr.Item("VARIAZIONESUESENTI")
                    End With
                End While
            Else
                Throw New SystemException("Recupero Cliente con codice (" & _codice & ") da DB non riuscito")
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is disposed before the connection is passed to KillConn.
            If dr IsNot Nothing Then dr.Dispose()
            KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Sets variazione to the signed amount to add to valore, and descrizione to its label. Both
    ''' stay 0 and "0" when all four fields are 0. For example, valore 200 with _aliquotaSconto 10
    ''' gives variazione -stdRND(20) and the label "-" + stdFRM(10) + "%".
    ''' </summary>
    Public Sub CalcolaVariazioneClienteSuValore(valore As Decimal, ByRef variazione As Decimal, ByRef descrizione As String)
        variazione = 0
        descrizione = "0"
        Try
            If _sconto <> 0 Then
                ' Fixed amounts are used as stored, with no Math.Abs. A negative _sconto of -5
                ' gives variazione +5, while the percentage branches are always forced to the sign
                ' of their kind.
                variazione = -_sconto
                descrizione = "-" & stdFRM(-variazione)
            ElseIf _aliquotaSconto <> 0 Then
                variazione = stdRND(valore * Math.Abs(_aliquotaSconto) / 100)
                variazione = -variazione
                descrizione = "-" & stdFRM(Math.Abs(_aliquotaSconto)) & "%"
            ElseIf _maggiorazione <> 0 Then
                variazione = _maggiorazione
                descrizione = stdFRM(variazione)
            ElseIf _aliquotaMaggiorazione <> 0 Then
                variazione = stdRND(valore * Math.Abs(_aliquotaMaggiorazione) / 100)
                descrizione = stdFRM(Math.Abs(_aliquotaMaggiorazione)) & "%"
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Builds the same label as CalcolaVariazioneClienteSuValore, without needing a value. When no
    ''' variation applies it returns "" rather than "0".
    ''' </summary>
    Public Function GetDescrizioneVariazioneCliente() As String
        Dim descrVariazione As String = ""
        Try
            If _sconto <> 0 Then
                descrVariazione = "-" & stdFRM(_sconto)
            ElseIf _aliquotaSconto <> 0 Then
                descrVariazione = "-" & stdFRM(Math.Abs(_aliquotaSconto)) & "%"
            ElseIf _maggiorazione <> 0 Then
                descrVariazione = stdFRM(_maggiorazione)
            ElseIf _aliquotaMaggiorazione <> 0 Then
                descrVariazione = stdFRM(Math.Abs(_aliquotaMaggiorazione)) & "%"
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return descrVariazione
    End Function
End Class
