' Loads the configured vending machines from the database and keeps the LSRV-type ones, with their
' master and slave addresses, in _listLSRV. CaricalistaSettaggi streams the machine list with a
' data reader. For each LSRV row it opens a second connection to fetch that row's slaves, and
' _isEmpty records whether any machine row was read at all. TargetDbOK separately runs a
' caller-supplied query to check that the target database answers.
Imports Retail.Libreria_Impostazioni
Imports Retail.MG
Imports Retail.GestioneDB
Imports System.Data.SqlClient


Public NotInheritable Class listsOFVendingMachine
    Implements IDisposable

    ''' <summary>
    ''' Filled by CaricalistaSettaggi, which appends without clearing, so a second call adds the
    ''' same machines again.
    ''' </summary>
    Public _listLSRV As New List(Of Retail.LSRV.LSRV_SETTINGS)


    ''' <summary>
    ''' Cleared by any machine row, LSRV or not, so False does not guarantee that _listLSRV has
    ''' entries.
    ''' </summary>
    Public _isEmpty As Boolean = True
    Public Sub CaricalistaSettaggi()

        Dim dread As SqlClient.SqlDataReader = Nothing

        Try
            Using connectionDB As New SqlConnection(GestioneDB.CNS(0))
                connectionDB.Open()
                GestioneDB.FillReaderBySPInTransazione(connectionDB, Nothing, "SP_VENDING_MACHINES_LIST_MACHINES",
                               Nothing, dread)

                ' With no rows the method returns early; the Finally still closes the reader and
                ' _isEmpty stays True.
                If Not dread.HasRows Then

                    Exit Sub

                End If


                While dread.Read

                    'Se trovo del LSRV

                    If CByte(dread("TIPO")) = MG.MGPeriferico.pfLSRV Then
                        Using newSetUpVendingMachine As New LSRV.LSRV_SETTINGS
                            With newSetUpVendingMachine
                                ._URL = CStr(dread("CMD"))
                                ' RTrim strips trailing blanks so the codes carry no padding.
                                ._CODPOSTAZIONE = RTrim(CStr(dread("CODPOSTAZIONE")))


                                ._IDTOUCH = CInt(dread("IDTOUCH"))
                                ._COD_CLIENTE = RTrim(CStr(dread("COD_CLIENTE")))
                                ._COD_OPERATORE = RTrim(CStr(dread("COD_OPERATORE")))

                                ._IDRIGA = CInt(dread("IDRIGA"))

                                ' A separate connection keeps this query apart from the reader
                                ' still open on connectionDB.
                                Using connectionDBTOUCHSLAVE As New SqlConnection(GestioneDB.CNS(0))
                                    connectionDBTOUCHSLAVE.Open()

                                    Dim digit As New DataTable("T")

                                    Dim Pars(0) As SqlClient.SqlParameter
                                    Pars(0) = GestioneDB.GetPar__IN("@idRiga", ._IDRIGA, SqlDbType.Int, 0)
                                    GestioneDB.FillDataTableBySPInTransazione(connectionDBTOUCHSLAVE, Nothing, "SP_VENDING_MACHINES_LIST_OF_MASTER_SLAVE", Pars, digit)

                                    'se ha degli slave
                                    ._IS_MASTER = ._IDTOUCH > 0
                                    ' Example: IDTOUCH 0 makes _IS_MASTER False, so the slave rows
                                    ' just fetched are ignored; IDTOUCH 4 adds each slave CMD to
                                    ' _listOfSlave.
                                    If ._IS_MASTER Then
                                        For Each rowSlave As DataRow In digit.Rows
                                            ._listOfSlave.Add(CStr(rowSlave("CMD")))
                                        Next
                                    End If

                                End Using
                            End With

                            _listLSRV.Add(newSetUpVendingMachine)


                            _isEmpty = False

                        End Using

                    Else
                        'altra tipologia VendingMachine

                        _isEmpty = False

                    End If


                End While


            End Using


        Catch ex As Exception


            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)

            ' A failure midway, such as a NULL in a CStr column, keeps the machines already added
            ' and reports through Msg.Err.
            Msg.Err("Errore nel recupero dei settaggi delle VendingMachines, contattare Assistenza.", True, 0)

        Finally

            ' Chiudo.
            If Not (IsNothing(dread)) Then
                dread.Close() : dread.Dispose()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Returns True when the query yields a first column of a first row, even a database NULL. It
    ''' returns False when there are no rows or anything throws.
    ''' </summary>
    Public Function TargetDbOK(ByVal qry As String) As Boolean

        Try

            Using connectionDB As New SqlConnection(GestioneDB.CNS(0)), comando As New SqlClient.SqlCommand(qry, connectionDB)

                connectionDB.Open()

                Return Not IsNothing(comando.ExecuteScalar)

            End Using

        Catch ex As Exception

            Return False

        Finally

            ' Runs even after the Return inside Try, forcing a collection after every check.
            PuliziaMemoria()
        End Try

    End Function

    Private Sub PuliziaMemoria()

        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean ' Per rilevare chiamate ridondanti

    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then

            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()

        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
