' Two settings handlers for this form. The first saves the "ask number of covers" checkbox both to
' a global setting and to the XML configuration file. The second pair fills the merchant combo
' from the visible entries of the global list and, when a merchant is picked, records it in the
' database as this workstation's default through a stored procedure. Handler errors are traced and
' shown, while the fill routine rethrows them to its caller.
Partial Public Class A140_Impostazioni
    Inherits System.Windows.Forms.Form

#Region "Richiesta numero coperti"
    Private Sub _chkCopertoRicNumeri_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            ' The global is updated before the file write, so it keeps the new value even if
            ' saving the XML fails.
            Libreria_Impostazioni._VG_RISTO_RichiestaNumeroCoperti = _chkCopertoRicNumeri.Checked
            With New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")
                .SetValue("//RISTO_RichiestaNumeroCoperti/text()", IIf(Libreria_Impostazioni._VG_RISTO_RichiestaNumeroCoperti, "True", "False"))

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "lista esercenti"
    Private Sub gestioneComboListaEsercenti(Optional ByVal selectedValue As Esercente = Nothing)
        Try
            Dim listItems As New Dictionary(Of Esercente, String)


            For Each esercenteCorrente As Esercente In Libreria_Impostazioni._VG_Esercenti_LISTA.FindAll(AddressOf listOfEsercenti.esercenteVisible)

                ' Display text is the trimmed denominazione, or "cognome nome" when that is blank.
                ' Dictionary.Add throws if the same Esercente instance appears twice.
                listItems.Add(esercenteCorrente, IIf(esercenteCorrente._DA_denominazione.Trim = String.Empty, (esercenteCorrente._DA_cognome.Trim & " " & esercenteCorrente._DA_nome.Trim), esercenteCorrente._DA_denominazione.Trim))
            Next

            With _cmbListaEsercenti
                .DisplayMember = "Value"
                .ValueMember = "Key"
                ' Binding the dictionary yields KeyValuePair items, which is why the members are
                ' "Key" and "Value".
                .DataSource = New BindingSource(listItems, Nothing)
                .SelectedValue = selectedValue
            End With

        Catch ex As Exception
            ' Rethrown rather than shown, so the caller decides how to report a failed fill.
            Throw ex
        End Try
    End Sub

    Private Sub _cmbListaEsercenti_SelectedValueChanged(sender As Object, e As EventArgs)
        Try
            ' SelectedValue is the dictionary key, the Esercente object itself.
            Dim selectedEsercente As Esercente = CType(DirectCast(sender, ComboBox).SelectedValue, Esercente)

            '// Database: Setta il parametro SETTINGS_DEFAULT_ESERCETE per ciascuna destinazione d'uso della postazione
            Using cn = New SqlClient.SqlConnection(GestioneDB.CNS)
                cn.Open()
                ' Declaring prm(1) makes a two-element array, one slot per procedure parameter.
                Dim prm(1) As SqlClient.SqlParameter

                prm(0) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", Postazione, SqlDbType.NChar, 10)
                prm(1) = GestioneDB.GetPar__IN("@CODESERCENTE", selectedEsercente._codice, SqlDbType.NChar, 16)

                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_ESERCENTE_ASSEGNA_DEFAULT_PER_POSTAZIONE", prm)

            End Using

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub
#End Region
End Class
