' Exports the current company's sales rows and base-consumption rows from SQL Server stored
' procedures into pipe-separated CSV files, then backs them up, moves them to a remote folder or
' deletes them, and records a checkpoint. The constructor loads folder and mail settings from a
' single settings row and throws on failure. Every other public method logs errors with TraceErr
' and returns False. The file names set by the two genera methods are the shared state that
' bckFile, moveFile and deleteFile act on, so those methods must run after generation.
' createTableBaseOnDb must run before saveCheckPointOnDb, and bckFile before moveFile.
Imports Retail.DataBaseManager
Imports Retail.GestioneDB
Imports Retail.Libreria_Impostazioni
Imports Retail.Utilities
Imports Retail.Utilities.invii

Public Class ZalvonorExportVendite
    Implements IDisposable

    ''' <summary>
    ''' Becomes True only after one of the two genera methods has finished writing a file. It stays
    ''' False when both queries return no rows, which tells a caller there is nothing to back up or
    ''' transfer.
    ''' </summary>
    Private _presentiFileElaborati As Boolean = False
    Public ReadOnly Property _presentiFileElaborati_ As Boolean
        Get
            Return _presentiFileElaborati
        End Get
    End Property

    ''' <summary>
    ''' Empty until the matching genera method writes a file. While empty, the combined path is just
    ''' the export folder, and File.Exists returns False for a directory, so bckFile, moveFile and
    ''' deleteFile skip that file.
    ''' </summary>
    Private _nomeFileVendite As String = String.Empty
    Private _nomeFileConsumoBasi As String = String.Empty

    Public _errOp As String = "Errore nell'esportazione delle dati, contattare l'assistenza."
    Public _errDel As String = "Errore nell' eliminazione del file, contattare l'assistenza."
    Public _errTransf As String = "Errore nel trasferimento del file nel server, contattare l'assistenza."
    Public _errBck As String = "Errore nel Backup del file, contattare l'assistenza."

    ''' <summary>
    ''' File names are concatenated directly onto these values, so the path separator comes from
    ''' whatever AdjustDir returned in getSettings.
    ''' </summary>
    Private __venditeFolderExportFile As String = String.Empty
    Private __venditeFolderBCK As String = String.Empty
    Private __venditeFolderREMOTE As String = String.Empty

    ''' <summary>
    ''' Filled from the output of ZALVONOR_SP_EXPORT_BASE and written back by saveCheckPointOnDb.
    ''' It stays 0 if createTableBaseOnDb was not run or failed.
    ''' </summary>
    Private __venditeUltimoUnivocoExp As Integer = 0

    ''' <summary>
    ''' Public and loaded from the settings row. Mail passes them unchanged to invii.Mail.send.
    ''' </summary>
    Public __mailSmtp As String = String.Empty
    Public __mailMittente As String = String.Empty
    Public __mailUsr As String = String.Empty
    Public __mailPwd As String = String.Empty
    Public __mailDestinatario As String = String.Empty
    Public __mailBcc As String = String.Empty

    ''' <summary>
    ''' Settings are read at once and any failure propagates, so no instance exists without a valid
    ''' settings row.
    ''' </summary>
    Public Sub New()
        Try
            getSettings()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Copies the export, backup and remote folders and the mail parameters from
    ''' ZALVONOR_SETTINGS_SP_GET into fields, trimming each value.
    ''' </summary>
    Private Sub getSettings()
        Dim dt As DataTable = Nothing

        Try
            dt = New DataTable("T")

            Using cn As New SqlClient.SqlConnection(CNS)
                FillDataTableBySPInTransazione(cn, Nothing, "ZALVONOR_SETTINGS_SP_GET", Nothing, dt)
            End Using

            ' Zero rows or several rows both raise an error. The loop below therefore runs exactly
            ' once, and no field depends on row order.
            If dt.Rows.Count <> 1 Then
                Throw New Exception("Errore nella tabella dei settaggi.")
            End If

            For Each dr As DataRow In dt.Rows
                __venditeFolderExportFile = Generiche.operazioniSuFile.AdjustDir(dr.Item("VENDITE_PATH_EXP").trim, False)
                __venditeFolderBCK = Generiche.operazioniSuFile.AdjustDir(dr.Item("VENDITE_PATH_BCK").trim, False)
                __venditeFolderREMOTE = Generiche.operazioniSuFile.AdjustDir(dr.Item("VENDITE_PATH_REMOTO").trim, False)

                __mailSmtp = (dr.Item("mailSmtp").trim)
                __mailMittente = (dr.Item("mailMittente").trim)
                __mailUsr = (dr.Item("mailUsr").trim)
                __mailPwd = (dr.Item("mailPwd").trim)
                __mailDestinatario = (dr.Item("mailDestinatario").trim)
                __mailBcc = (dr.Item("mailBcc").trim)
            Next

        Catch ex As Exception
            Throw ex
        Finally
            ' Only the table's rows are discarded; the settings were already copied into the
            ' fields.
            If Not IsNothing(dt) Then
                dt.Clear()
            End If
        End Try
    End Sub

    Public Function createTableBaseOnDb() As Boolean
        Try
            Using cn As New SqlClient.SqlConnection(CNS)
                cn.Open()

                Dim pars(1) As SqlClient.SqlParameter
                pars(0) = GetPar__IN("@KEYAZ", Azienda, SqlDbType.NChar, 3)
                pars(1) = GetPar_OUT("@UNIVOCO_SC_FINE", 0, SqlDbType.Int, 0)
                EseguiSPInTransazione(
                        cn, Nothing, "ZALVONOR_SP_EXPORT_BASE", pars, 0)

                ' The output is read only after the procedure returns. An exception before this
                ' line leaves the previous checkpoint value untouched.
                __venditeUltimoUnivocoExp = pars(1).Value
            End Using

            Return True

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)

            Return False
        End Try
    End Function


    ''' <summary>
    ''' On an empty result, returns True without writing a file, setting the flag or changing
    ''' _nomeFileVendite. A name left from an earlier call on the same instance is therefore kept.
    ''' </summary>
    Public Function generaFileVendite() As Boolean
        Dim dt As New DataTable("T")

        Try

            ' popolaDt throws when the query fails, so that case returns False here and
            ' writes no file.
            dt = popolaDt("VENDITE")
            If dt.Rows.Count = 0 Then
                Return True
            End If

            ' All parts come from a single reading of Now. A call at 14:05:09.007 for company "abc" ends in
            ' "V_ABC_..._140509007.CSV". The V_ and S_ prefixes keep the two files apart even
            ' within the same millisecond.
            _nomeFileVendite = "V_" & Azienda.Trim.ToUpper & "_" & Now.ToString("yyyy_MM_dd_HHmmssfff", System.Globalization.CultureInfo.InvariantCulture) & ".CSV"

            If System.IO.File.Exists(__venditeFolderExportFile + _nomeFileVendite) Then
                System.IO.File.Delete(__venditeFolderExportFile + _nomeFileVendite)
            End If

            Using sw As New System.IO.StreamWriter(__venditeFolderExportFile + _nomeFileVendite, False, System.Text.Encoding.Default)
                For Each dr As DataRow In dt.Rows
                    ' Writes 32 fields per row in this fixed order, with no header and no quoting.
                    ' Numbers are converted with the current culture, so a QTA of 1.5 is written
                    ' as 1,5 under an Italian culture.
                    sw.WriteLine(dr.Item("AZIENDA") & "|" & dr.Item("C_F") & "|" & dr.Item("CODCLIENTE") & "|" & dr.Item("ANNO") & "|" & dr.Item("MESE") & "|" & dr.Item("GIORNO") & "|" & dr.Item("TIPODOC") & "|" & dr.Item("TIPONUMDOC") & "|" & dr.Item("NUMERO_SCONTRINO") & "|" & dr.Item("NUMERO_RIGA_SCONTRINO") & "|" & dr.Item("TIPONUMEROORDINE") & "|" & dr.Item("NUMEROORDINE") & "|" & dr.Item("NUMERO_RIGA_ORDINE") & "|" & dr.Item("ANNOORDINE") & "|" & dr.Item("MESEORDINE") & "|" & dr.Item("GGORDINE") & "|" & dr.Item("RAG_SOC") & "|" & dr.Item("CV") & "|" & dr.Item("CM") & "|" & dr.Item("CC") & "|" & dr.Item("CS") & "|" & dr.Item("FLGFISC") & "|" & dr.Item("OP") & "|" & dr.Item("POS") & "|" & dr.Item("OPLAV") & "|" & dr.Item("CODCLIENTE_FAT") & "|" & dr.Item("CODICE_PRODOTTO") & "|" & dr.Item("UNITA") & "|" & dr.Item("QTA") & "|" & dr.Item("PREZZO_NETTO_VENDITA") & "|" & dr.Item("TIPOPREZZO") & "|" & dr.Item("TIPORIGA"))
                Next
            End Using

            ' Set only after the Using block has closed the writer, so a write failure leaves the
            ' flag unchanged.
            _presentiFileElaborati = True

            Return True

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)

            Return False

        Finally
            ' Only drops the local reference; nothing else holds the table.
            If Not IsNothing(dt) Then
                dt = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' Same flow as generaFileVendite, with the S_ prefix and five fields per row. The output file
    ''' name is kept in _nomeFileConsumoBasi.
    ''' </summary>
    Public Function generaFileConsumoBasi() As Boolean
        Dim dt As New DataTable("T")

        Try

            dt = popolaDt("BASI")
            If dt.Rows.Count = 0 Then
                Return True
            End If

            _nomeFileConsumoBasi = "S_" & Azienda.Trim.ToUpper & "_" & Now.ToString("yyyy_MM_dd_HHmmssfff", System.Globalization.CultureInfo.InvariantCulture) & ".CSV"

            If System.IO.File.Exists(__venditeFolderExportFile + _nomeFileConsumoBasi) Then
                System.IO.File.Delete(__venditeFolderExportFile + _nomeFileConsumoBasi)
            End If

            Using sw As New System.IO.StreamWriter(__venditeFolderExportFile + _nomeFileConsumoBasi, False, System.Text.Encoding.Default)
                For Each dr As DataRow In dt.Rows
                    ' A DATA value is formatted by the current culture, just as numbers are.
                    sw.WriteLine(dr.Item("AZIENDA") & "|" & dr.Item("CODICE_PRODOTTO") & "|" & dr.Item("UNITA") & "|" & dr.Item("QTA") & "|" & dr.Item("DATA"))
                Next
            End Using

            _presentiFileElaborati = True

            Return True

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)

            Return False

        Finally
            If Not IsNothing(dt) Then
                dt = Nothing
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns the rows of one export procedure for the current company.
    ''' </summary>
    Private Function popolaDt(tipo As String) As DataTable
        Dim dt As DataTable = Nothing

        Try

            dt = New DataTable("T")

            Using cn As New SqlClient.SqlConnection(CNS)
                cn.Open()

                Dim pars(0) As SqlClient.SqlParameter
                pars(0) = GetPar__IN("@KEYAZ", Azienda, SqlDbType.NChar, 3)
                ' Only the exact string "VENDITE" selects the sales procedure. Any other value,
                ' "BASI" included, selects ZALVONOR_SP_EXPORT_CONSUMO_BASI.
                FillDataTableBySPInTransazione(cn, Nothing, IIf(tipo = "VENDITE", "ZALVONOR_SP_EXPORT_VENDITE", "ZALVONOR_SP_EXPORT_CONSUMO_BASI"), pars, dt)
            End Using

            Return dt

        Catch ex As Exception
            ' Partial rows are discarded and the error is passed on, so the caller never
            ' sees an incomplete set.
            If Not IsNothing(dt) Then
                dt.Clear()
            End If

            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw
        End Try

        Return dt
    End Function

    Public Function saveCheckPointOnDb() As Boolean
        Try
            Using cn As New SqlClient.SqlConnection(CNS)
                cn.Open()

                Dim pars(1) As SqlClient.SqlParameter
                pars(0) = GetPar__IN("@UNIVOCO", __venditeUltimoUnivocoExp, SqlDbType.Int, 0)
                pars(1) = GetPar_OUT("@ESITO", False, SqlDbType.Bit, 0)
                EseguiSPInTransazione(
                        cn, Nothing, "ZALVONOR_SETTINGS_SP_SAVE_CHECKPOINT", pars, 0)

                ' The output Object is converted implicitly to Boolean. Returning inside Using
                ' still disposes the connection.
                Return pars(1).Value
            End Using

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies each existing export file into the backup folder under a "Bck_" prefix, overwriting
    ''' an older copy. After moveFile the sources are gone, so this finds nothing and still returns
    ''' True.
    ''' </summary>
    Public Function bckFile() As Boolean
        Try

            If System.IO.File.Exists(__venditeFolderExportFile + _nomeFileVendite) Then
                ' If this copy throws, the consumption file is not backed up and the method
                ' returns False.
                System.IO.File.Copy(__venditeFolderExportFile + _nomeFileVendite, __venditeFolderBCK & "Bck_" + _nomeFileVendite, True)
            End If

            If System.IO.File.Exists(__venditeFolderExportFile + _nomeFileConsumoBasi) Then
                System.IO.File.Copy(__venditeFolderExportFile + _nomeFileConsumoBasi, __venditeFolderBCK & "Bck_" + _nomeFileConsumoBasi, True)
            End If

            Return True

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Moves the files from the export folder to the remote folder under the same names. File.Move
    ''' throws when the target already exists, which is logged and gives False.
    ''' </summary>
    Public Function moveFile() As Boolean
        Try
            If System.IO.File.Exists(__venditeFolderExportFile + _nomeFileVendite) Then
                ' If this move succeeds and the next one fails, the sales file is already remote
                ' while the consumption file stays in the export folder.
                System.IO.File.Move(__venditeFolderExportFile + _nomeFileVendite, __venditeFolderREMOTE & _nomeFileVendite)
            End If

            If System.IO.File.Exists(__venditeFolderExportFile + _nomeFileConsumoBasi) Then
                System.IO.File.Move(__venditeFolderExportFile + _nomeFileConsumoBasi, __venditeFolderREMOTE & _nomeFileConsumoBasi)
            End If

            Return True

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes the export files from the local folder. After a successful moveFile there is nothing
    ''' left, so it returns True.
    ''' </summary>
    Public Function deleteFile() As Boolean
        Try
            If System.IO.File.Exists(__venditeFolderExportFile + _nomeFileVendite) Then
                System.IO.File.Delete(__venditeFolderExportFile + _nomeFileVendite)
            End If

            If System.IO.File.Exists(__venditeFolderExportFile + _nomeFileConsumoBasi) Then
                System.IO.File.Delete(__venditeFolderExportFile + _nomeFileConsumoBasi)
            End If

            Return True

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)

            Return False
        End Try
    End Function

    Public Function Mail(oggetto As String, corpo As String) As Boolean
        Try

            Using oMail As New Retail.Utilities.invii.Mail
                With oMail
                    ' A False result from send is turned into an exception. A failed send and a
                    ' thrown error therefore both end in the same log entry and the same False
                    ' result.
                    If Not .send(__mailSmtp, __mailMittente, String.Empty, __mailUsr, __mailPwd, __mailDestinatario, String.Empty, oggetto, corpo, String.Empty, __mailBcc) Then
                        Throw New Exception("Errore nell'invio della Mail.")
                    End If
                End With
            End Using

            Return True

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs qry on GestioneDB.CNS. ExecuteScalar gives Nothing when there are no rows, which yields
    ''' False. A NULL first value comes back as DBNull, which is not Nothing, so it counts as
    ''' True. Any exception yields False.
    ''' </summary>
    Public Function TargetDbOK(qry As String) As Boolean

        Try
            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS)

                Using cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand(qry, cn)
                    cn.Open()
                    TargetDbOK = Not IsNothing(cmd.ExecuteScalar())
                End Using

            End Using

        Catch ex As Exception
            TargetDbOK = False

        Finally
            ' Runs after every call, success or failure. It forces a full collection and blocks
            ' until pending finalizers finish.
            PuliziaMemoria()
        End Try
    End Function

    Private Sub PuliziaMemoria()
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    Private disposedValue As Boolean ' Per rilevare chiamate ridondanti

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' No field here needs releasing, because connections and writers are closed inside each
        ' method's Using blocks. Dispose therefore only records that it was called.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' Questo codice è aggiunto da Visual Basic per implementare in modo corretto il modello Disposable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Non modificare questo codice. Inserire il codice di pulitura in Dispose(disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
