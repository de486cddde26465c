Public NotInheritable Class Localizzazione
    Shared _linguaDizionario As New Dictionary(Of String, String)

    Public Shared Sub CaricoDizionarioLocalizzazione()
        ' carica il dizionario di localizzazione leggendolo dall'apposito file di configurazione
        ' in questo modo per la traduzione del software basta crearsi un file di dizionario nella propria lingua
        ' questa soluzione limita le ricompilazioni
        Try
            Dim dizionario As New DataTable("DIZIONARIO")

            Dim chiave = New DataColumn("Chiave", GetType(String))
            dizionario.Columns.Add(chiave)

            Dim valore = New DataColumn("Valore", GetType(String))
            dizionario.Columns.Add(valore)

            dizionario.ReadXml(_VG_linguaRoot)

            ' Clearing only after ReadXml succeeds means a file that fails to load leaves the
            ' previously loaded texts in place.
            _linguaDizionario.Clear()

            For Each riga As DataRow In dizionario.Rows
                Try
                    ' Add throws on a repeated key, and the empty Catch skips that row, so the
                    ' first entry for a key wins.
                    _linguaDizionario.Add(riga(0), riga(1))
                Catch ex As Exception
                End Try
            Next

            dizionario = Nothing

            ' The headings are read only after the dictionary is filled, so any missing key gets
            ' the fallback text.
            _LG_intestazioneErrore = _DG("99990001")
            _LG_intestazioneAvviso = _DG("99990002")
            _LG_intestazioneRichiesta = _DG("99990003")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Shared Function _DG(chiave As String) As String
        Dim valore As String = "W.M."
        Try
            ' A missing or Nothing key makes the indexer throw, which leaves the fallback value.
            valore = _linguaDizionario(chiave)
        Catch ex As Exception
            ' non considero nessun errore, utilizzo il default "W.M." nel caso non trovi la chiave
        End Try
        Return valore
    End Function

End Class
