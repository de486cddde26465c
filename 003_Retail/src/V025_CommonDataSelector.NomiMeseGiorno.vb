Partial Public Class V025_CommonDataSelector : Inherits System.Windows.Forms.Form

    ' ----------------------------------------------------------------------------------------- IL VALORE DATA MESSO SUL LABEL
    Private Property VALORE() As Date
        Get
            Return _valore
        End Get
        Set(ByVal value As Date)


            ' The field is stored before anything else because the day, month and year refreshes
            ' below read it back through VALORE. Assigning it later would make the year-window
            ' check compare against the previous date.
            Me._valore = value
            ' The day is not zero-padded and the month is spelled out, so 5 March 2024 shows as "5
            ' Marzo 2024".
            Me._lblDisplayData.Text = value.Day & " " & GetNomeMese(value.Month) & " " & value.Year
            ' Only Sunday is drawn in red, and every other weekday resets to white, so the colour
            ' never carries over from a previous date.
            Me._lblGiornoSettimana.ForeColor = IIf(value.DayOfWeek = DayOfWeek.Sunday, Color.Red, Color.White)
            ' DayOfWeek is narrowed to Byte here, so Sunday arrives as 0 and Monday to Saturday as
            ' 1 to 6. GetNomeGiorno is keyed to that numbering.
            Me._lblGiornoSettimana.Text = GetNomeGiorno(value.DayOfWeek)
            ' AGGIORNAMENTO DEL SELETTORE DEI GIORNI
            Me.AggiornaGiorno()
            ' AGGIORANMENTO DEL SELETTORE DEI MESI
            Me.AggiornaMese()
            ' AGGIORNAMENTO SELETTORE DEGLI ANNI
            If Not Me._btnAnno1.Text = Me.VALORE.Year And _
               Not Me._btnAnno2.Text = Me.VALORE.Year And _
               Not Me._btnAnno3.Text = Me.VALORE.Year And _
               Not Me._btnAnno4.Text = Me.VALORE.Year Then

                ' NESSUNO DEI 4 PULSANTI HA L'ANNO ATTUALE SELEZIONATO 
                ' OSSIA CAMBIA L'ANNO O PER SELEZIONE: - DALLA STRUMENTO 'DATA AVVIO' 
                ' OPPURE PER CAMBIO ANNO VIA TASTIERA EFFETTUATO DALL'UTENTE

                '                                                            --- QUINDI CAMBIA ANCHE 'MESE' E 'GIORNO' ---
                ' AGGIORNA I 4 PULSANTI DATA CAMBIO DATA
                ' IN TAL MODO NE HO SEMPRE ALMENO UNO CON L'ANNO GIUSTO IN BASE AL VALORE CORRENTE
                Me._btnAnno1.Text = Me.VALORE.Year - 1
                ' The window runs from the year before to two years after, so 2024 fills the
                ' buttons with 2023, 2024, 2025 and 2026. It is rebuilt only when no button
                ' already shows the year, so moving within the window keeps the buttons where they
                ' are.
                Me._btnAnno2.Text = Me.VALORE.Year - 0 ' ANNO CORRENTE
                Me._btnAnno3.Text = Me.VALORE.Year + 1
                Me._btnAnno4.Text = Me.VALORE.Year + 2
            End If

            ' AGGIORNAMENTO DEL SELETTORE DEI 4 ANNI
            Me.AggiornaAnno()
        End Set
    End Property

    ' ----------------------------------------------------------------------------------------- ROUTINE GetNomeMese
    Private Function GetNomeMese(ByVal numero As Byte) As String

        ' Any number outside 1 to 12 falls through the Select and leaves the empty string as the
        ' result.
        GetNomeMese = ""
        Try
            Select Case numero
                Case 1
                    GetNomeMese = "Gennaio"
                Case 2
                    GetNomeMese = "Febbraio"
                Case 3
                    GetNomeMese = "Marzo"
                Case 4
                    GetNomeMese = "Aprile"
                Case 5
                    GetNomeMese = "Maggio"
                Case 6
                    GetNomeMese = "Giugno"
                Case 7
                    GetNomeMese = "Luglio"
                Case 8
                    GetNomeMese = "Agosto"
                Case 9
                    GetNomeMese = "Settembre"
                Case 10
                    GetNomeMese = "Ottobre"
                Case 11
                    GetNomeMese = "Novembre"
                Case 12
                    GetNomeMese = "Dicembre"
            End Select
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Function

    ' ----------------------------------------------------------------------------------------- ROUTINE GetNomeGiorno
    Private Function GetNomeGiorno(ByVal numero As Byte) As String

        ' Any value outside 0 to 6 falls through and returns the empty string.
        GetNomeGiorno = ""
        Try
            Select Case numero
                Case 1
                    GetNomeGiorno = "Lunedì"
                Case 2
                    GetNomeGiorno = "Martedì"
                Case 3
                    GetNomeGiorno = "Mercoledì"
                Case 4
                    GetNomeGiorno = "Giovedi"
                Case 5
                    GetNomeGiorno = "Venerdì"
                Case 6
                    GetNomeGiorno = "Sabato"
                ' Sunday is 0 in DayOfWeek, not 7, so it is handled after Saturday.
                Case 0 ' DOMENICA
                    GetNomeGiorno = "Domenica"
            End Select
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Function
End Class
