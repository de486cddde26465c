' Builds the export folder and file name for the report kind held in _reportToView, and formats
' numeric text with a fixed number of decimals. FindReportPath picks a folder under
' AppParameters.Path. FindReportName joins a document number with its date, turned into
' day-month-year digits by GetDateForExportReport and AdaptDayAndMonth. Before FindReportName is
' called, _reportToView and the data field for that report kind must hold a number and a date
' string that DateTime.Parse accepts. addDoubleZero is Shared and does not use the form's state.
Partial Public Class ReportViewer
    Inherits System.Windows.Forms.Form

#Region "Variabili di Classe"


#End Region

    ''' <summary>
    ''' Maps the report kind to a folder ending in a backslash, so a file name can be appended
    ''' directly. Both list kinds and the generic document share one folder, and each other kind has
    ''' its own.
    ''' </summary>
    Private Function FindReportPath() As String
        Select Case _reportToView
            Case _Enumerazioni.Report.LISTAARTICOLICONFEZIONIINDATA, _Enumerazioni.Report.LISTAARTICOLICONFEZIONIINDATAALLAZIENDE
                Return AppParameters.Path + "\Reports\Effettivi\Reports\"
            Case _Enumerazioni.Report.LISTAGIACENZEINDATA, _Enumerazioni.Report.LISTAGIACENZEINDATAALLAZIENDE
                Return AppParameters.Path + "\Reports\Effettivi\Reports\"
            Case _Enumerazioni.Report.DOCUMENTOGENERICO
                Return AppParameters.Path + "\Reports\Effettivi\Reports\"
            Case _Enumerazioni.Report.DOCUMENTODITRASPORTO
                Return AppParameters.Path + "\Reports\Effettivi\DDT\"
            Case _Enumerazioni.Report.DOCUMENTODITRASPORTOEMESSO
                Return AppParameters.Path + "\Reports\Effettivi\DDT_EMESSI\"
            Case _Enumerazioni.Report.FATTURAEMESSA
                Return AppParameters.Path + "\Reports\Effettivi\FATTURE_EMESSE\"
            Case _Enumerazioni.Report.U88PATENTINO
                Return AppParameters.Path + "\Reports\Effettivi\U88_PATENTINO\"
            Case _Enumerazioni.Report.CARTAVALORIEMESSA
                Return AppParameters.Path + "\Reports\Effettivi\CARTE_VALORI_EMESSE\"
            Case _Enumerazioni.Report.RICEVUTEFISCALI
                Return AppParameters.Path + "\Reports\Effettivi\RICEVUTE_FISCALI\"
            Case _Enumerazioni.Report.U88DATAFAX
                Return AppParameters.Path + "\Reports\Effettivi\U88_DATA_FAX\"
            Case _Enumerazioni.Report.STAMPA_ATTESTATO_VENDITA_DETTAGLIATO
                Return AppParameters.Path + "\Reports\Effettivi\ATTESTATI_VENDITA_DETTAGLIATI\"
            Case _Enumerazioni.Report.STAMPA_ATTESTATO_VENDITA_SEMPLIFICATO
                Return AppParameters.Path + "\Reports\Effettivi\ATTESTATI_VENDITA_SEMPLIFICATI\"
            ' Report kinds not listed here get an empty path.
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Returns number + "_" + ddmmyyyy for document kinds. The list kinds and any unlisted kind
    ''' return an empty name. DateTime.Parse throws if the stored date text cannot be parsed.
    ''' </summary>
    Private Function FindReportName() As String
        Dim nomeReport As String
        Select Case _reportToView
            Case _Enumerazioni.Report.LISTAARTICOLICONFEZIONIINDATA, _Enumerazioni.Report.LISTAARTICOLICONFEZIONIINDATAALLAZIENDE
                Return ""
            Case _Enumerazioni.Report.LISTAGIACENZEINDATA, _Enumerazioni.Report.LISTAGIACENZEINDATAALLAZIENDE
                Return ""
            Case _Enumerazioni.Report.DOCUMENTOGENERICO
                ' The generic document takes its number and date from _datiDocumentoGenerico.
                nomeReport = _datiDocumentoGenerico.NumeroDocumento + "_" + GetDateForExportReport(System.DateTime.Parse(_datiDocumentoGenerico.DataDocumento))
                Return nomeReport
            Case _Enumerazioni.Report.DOCUMENTODITRASPORTO
                ' The transport document's date is converted to String first, because Parse takes
                ' text.
                nomeReport = _datiDDT.codiceDDT + "_" + GetDateForExportReport(System.DateTime.Parse(CType(_datiDDT.data, String)))
                Return nomeReport
            Case _Enumerazioni.Report.DOCUMENTODITRASPORTOEMESSO
                nomeReport = _datiDDTEMESSO.NumeroDocumento + "_" + GetDateForExportReport(System.DateTime.Parse(_datiDDTEMESSO.DataDocumento))
                Return nomeReport
            Case _Enumerazioni.Report.FATTURAEMESSA
                nomeReport = _datiFATTURAEMESSA.NumeroDocumento + "_" + GetDateForExportReport(System.DateTime.Parse(_datiFATTURAEMESSA.DataDocumento))
                Return nomeReport
            Case _Enumerazioni.Report.U88PATENTINO
                nomeReport = _datiU88PATENTINO.numeroU88 + "_" + GetDateForExportReport(System.DateTime.Parse(_datiU88PATENTINO.dataU88))
                Return nomeReport
            Case _Enumerazioni.Report.CARTAVALORIEMESSA
                nomeReport = _datiCARTAVALORIEMESSA.numeroCartaValori + "_" + GetDateForExportReport(System.DateTime.Parse(_datiCARTAVALORIEMESSA.dataCartaValori))
                Return nomeReport
            Case _Enumerazioni.Report.RICEVUTEFISCALI
                nomeReport = _datiRICEVUTEFISCALI.NumeroDocumento + "_" + GetDateForExportReport(System.DateTime.Parse(_datiRICEVUTEFISCALI.DataDocumento))
                Return nomeReport
            Case _Enumerazioni.Report.U88DATAFAX
                ' The four request-number parts are joined with no separator. The date comes from
                ' the current clock, not from the document.
                nomeReport = _datiU88DATAFAX.RichNum01 + _datiU88DATAFAX.RichNum02 + _datiU88DATAFAX.RichNum03 + _datiU88DATAFAX.RichNum04 + "_" + GetDateForExportReport(System.DateTime.Parse(CStr(Now)))
                Return nomeReport
            Case _Enumerazioni.Report.STAMPA_ATTESTATO_VENDITA_DETTAGLIATO
                ' Both sale-certificate kinds use the form-level _numeroDocumento and
                ' _dataDocumento, so they produce the same name for the same document.
                nomeReport = _numeroDocumento + "_" + GetDateForExportReport(System.DateTime.Parse(_dataDocumento))
                Return nomeReport
            Case _Enumerazioni.Report.STAMPA_ATTESTATO_VENDITA_SEMPLIFICATO
                nomeReport = _numeroDocumento + "_" + GetDateForExportReport(System.DateTime.Parse(_dataDocumento))
                Return nomeReport
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Produces an eight-character ddmmyyyy string for years with four digits. For example, day 7
    ''' and month 9 give "0709" followed by the year.
    ''' </summary>
    Private Function GetDateForExportReport(ByVal data As DateTime) As String
        Dim dataFormattata As String

        dataFormattata = AdaptDayAndMonth(data.Day.ToString) + AdaptDayAndMonth(data.Month.ToString) + data.Year().ToString

        Return dataFormattata
    End Function

    ''' <summary>
    ''' Left-pads a one-character string with "0", so "7" becomes "07". Longer strings, such as
    ''' "12", are returned unchanged, and so is an empty string.
    ''' </summary>
    Private Function AdaptDayAndMonth(ByVal value As String) As String
        If value.Length = 1 Then
            value = "0" + value
        End If

        Return value
    End Function

#Region "Public : Funzione che aggiunge gli zeri dopo il punto decimale"
    ''' <summary>
    ''' Returns the text formatted with four decimals when price precision is on, otherwise with
    ''' two. For example, "12.5" becomes "12.5000" or "12.50". Numeric text that is not empty but
    ''' not numeric is returned untouched.
    ''' </summary>
    Public Shared Function addDoubleZero(ByVal Testo As String) As String
        Dim result As String
        result = Testo
        Try
            ' The global price-precision setting is read on every call, so the result depends on
            ' its current value.
            If Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo = True Then
                If IsNumeric(Testo) = True Then
                    Dim decimale As Decimal
                    ' Decimal.Parse avoids binary floating-point error before formatting. Both
                    ' IsNumeric and Parse follow the current culture's separators.
                    decimale = Decimal.Parse(Testo)
                    result = Format(decimale, "###0.0000")
                Else
                    ' An empty string, or Nothing (which compares equal to "" in Visual Basic),
                    ' becomes a formatted zero, "0.0000".
                    If Testo = "" Then
                        result = Format(0, "###0.0000")
                    Else
                        'Non Fare Nulla
                    End If
                End If
            Else
                If IsNumeric(Testo) = True Then
                    Dim decimale As Decimal
                    decimale = Decimal.Parse(Testo)
                    ' "###0.00" forces exactly two decimals and adds no thousands separator, so
                    ' 1234 becomes "1234.00".
                    result = Format(decimale, "###0.00")
                Else
                    If Testo = "" Then
                        ' Empty input gives "0.00" in two-decimal mode.
                        result = Format(0, "###0.00")
                    Else
                        'Non Fare Nulla
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any parsing or formatting error is passed on to the caller instead of returning the
            ' original text.
            Throw ex
        End Try
        Return result
    End Function
#End Region

End Class
