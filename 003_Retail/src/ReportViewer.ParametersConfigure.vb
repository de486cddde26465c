' Fills the parameter fields of the report object in _report for the report type held in
' _reportToView, as one partial piece of the ReportViewer form. ParametersConfigure is a single
' Select Case on that type. Each case reads either the form's shared fields for dates, company,
' depot and customer, or one of the per-document data objects, and hands every value to
' SetParameterValue under a fixed name. Most amounts are routed through addDoubleZero first, and
' other values go in unchanged. The layout must already be loaded into _report, and the matching
' data object filled, before the method is called. The method only reads those fields and writes
' nothing back to them.
Imports System.Data.DataTable
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports System.Data.SQLite

Partial Public Class ReportViewer
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Copies the header, totals and tax-line values for the layout chosen by _reportToView into
  ''' the parameter fields of _report. Every name passed to SetParameterValue has to match a
  ''' parameter field of the loaded layout exactly, so renaming a name here or in the layout
  ''' breaks the other side. Report types not listed below, and the cases left empty, get no
  ''' values from this method.
  ''' </summary>
  Private Sub ParametersConfigure()

    ' There is no Case Else, so a report type added to the enumeration but not here reaches the
    ' viewer with its parameters unset. A layout that declares parameters needs its own case.
    Select Case _reportToView

      ' Article list for one depot: four parameters, all read from form-level fields rather than
      ' from a data object. The names dataInizioVendita, dataFineVendita, nomeRagioneSociale and
      ' depositoAzienda recur in most statistic cases below, so layouts that share them expect the
      ' same meaning in each.
      Case _Enumerazioni.Report.LISTAARTICOLICONFEZIONIINDATA
        ' Start and end dates are handed over from _dataInizioVenditaArticoli and
        ' _dataFineVenditaArticoli with no conversion here.
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        ' Nothing here compares the two dates, so a pair where the end comes before the start
        ' reaches the layout exactly as it is held.
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)
        ' _ragioneSociale feeds nomeRagioneSociale in every case that sets that name, so a change
        ' to how that field is filled shows up on all of those reports at once.
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        ' These stock lists take the depot name from _AziendaNome, while the statistics below
        ' use _azienda. The two fields are separate and not interchangeable.
        _report.SetParameterValue("depositoAzienda", _AziendaNome)

      ' All-depots variant of the article list. It sets the same four names as the single-depot
      ' case, and only the depot value differs.
      Case _Enumerazioni.Report.LISTAARTICOLICONFEZIONIINDATAALLAZIENDE
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        ' The all-depots variant gets a fixed label instead of a depot name, and _AziendaNome is
        ' not read for it.
        _report.SetParameterValue("depositoAzienda", "Tutti i depositi")

      ' Stock list for one depot, with the same four parameters and the same sources as the
      ' article list. Whatever code fills _AziendaNome therefore serves both layouts.
      Case _Enumerazioni.Report.LISTAGIACENZEINDATA
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        _report.SetParameterValue("depositoAzienda", _AziendaNome)

      Case _Enumerazioni.Report.STATISTICA_LETTORE_IMPRONTE_BIOMETRICHE
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        ' Same four parameters as the stock lists, but the depot comes from _azienda.
        _report.SetParameterValue("depositoAzienda", _azienda)

      ' All-depots stock list. The label "Tutti i depositi" is written out here and again in the
      ' all-depots article list, so changing the wording means editing both cases.
      Case _Enumerazioni.Report.LISTAGIACENZEINDATAALLAZIENDE
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        _report.SetParameterValue("depositoAzienda", "Tutti i depositi")

      ' The generic document, the issued delivery note, the invoice and the fiscal receipt share
      ' one block of parameter names, each read from its own data object. Nothing here checks
      ' that object, so it must be filled for the current report type before this method runs.
      Case _Enumerazioni.Report.DOCUMENTOGENERICO
        ' The header block is three groups of four lines: Azienda, Destinatario and Intestatario,
        ' R1 to R4, one parameter per line. A layout that needed a fifth line would need a new
        ' call here and in each document case that shares this block.
        _report.SetParameterValue("AziendaR1", _datiDocumentoGenerico.AziendaR1)
        _report.SetParameterValue("AziendaR2", _datiDocumentoGenerico.AziendaR2)
        _report.SetParameterValue("AziendaR3", _datiDocumentoGenerico.AziendaR3)
        _report.SetParameterValue("AziendaR4", _datiDocumentoGenerico.AziendaR4)
        _report.SetParameterValue("DestinatarioR1", _datiDocumentoGenerico.DestinatarioR1)
        _report.SetParameterValue("DestinatarioR2", _datiDocumentoGenerico.DestinatarioR2)
        _report.SetParameterValue("DestinatarioR3", _datiDocumentoGenerico.DestinatarioR3)
        _report.SetParameterValue("DestinatarioR4", _datiDocumentoGenerico.DestinatarioR4)
        _report.SetParameterValue("IntestatarioR1", _datiDocumentoGenerico.IntestatarioR1)
        _report.SetParameterValue("IntestatarioR2", _datiDocumentoGenerico.IntestatarioR2)
        _report.SetParameterValue("IntestatarioR3", _datiDocumentoGenerico.IntestatarioR3)
        _report.SetParameterValue("IntestatarioR4", _datiDocumentoGenerico.IntestatarioR4)
        ' Customer code, VAT number and tax code are handed over as they come, so any padding or
        ' upper-casing must already be in _datiDocumentoGenerico.
        _report.SetParameterValue("CodiceCliente", _datiDocumentoGenerico.CodiceCliente)
        _report.SetParameterValue("PartitaIva", _datiDocumentoGenerico.PartitaIva)
        _report.SetParameterValue("CodiceFiscale", _datiDocumentoGenerico.CodiceFiscale)
        _report.SetParameterValue("Agente", _datiDocumentoGenerico.Agente)
        ' Document type, number and date pass through unchanged. DataDocumento reaches the layout
        ' with whatever type and format the property holds.
        _report.SetParameterValue("TipoDocumento", _datiDocumentoGenerico.TipoDocumento)
        _report.SetParameterValue("NumeroDocumento", _datiDocumentoGenerico.NumeroDocumento)
        _report.SetParameterValue("DataDocumento", _datiDocumentoGenerico.DataDocumento)
        ' Payment description, bank and depot are plain pass-throughs that sit alongside the
        ' totals in the shared header.
        _report.SetParameterValue("DescrizionePagamento", _datiDocumentoGenerico.DescrizionePagamento)
        _report.SetParameterValue("BancaAppoggio", _datiDocumentoGenerico.BancaAppoggio)
        _report.SetParameterValue("Deposito", _datiDocumentoGenerico.Deposito)

        ' Amounts go through addDoubleZero, while descriptive fields go in as they come. The
        ' same split is repeated in every document case below, and new fields should follow it.
        _report.SetParameterValue("TotaleMerce", addDoubleZero(_datiDocumentoGenerico.TotaleMerce))
        ' Both discounts are passed as stored values. This method derives nothing from
        ' TotaleMerce, so the relationship between merchandise total, discounts and net total is
        ' whatever the data object already holds.
        _report.SetParameterValue("ScontoSuTotale", addDoubleZero(_datiDocumentoGenerico.ScontoSuTotale))
        _report.SetParameterValue("ScontoSuCliente", addDoubleZero(_datiDocumentoGenerico.ScontoSuCliente))
        ' TotaleNettoMerce is not recomputed from TotaleMerce minus the discounts. If the data
        ' object's figures disagree, the layout prints them as they are.
        _report.SetParameterValue("TotaleNettoMerce", addDoubleZero(_datiDocumentoGenerico.TotaleNettoMerce))

        ' Trasporto and Imballo are passed without addDoubleZero in every document case, while
        ' SpeseBancarie is passed through it.
        _report.SetParameterValue("Trasporto", _datiDocumentoGenerico.Trasporto)
        _report.SetParameterValue("Imballo", _datiDocumentoGenerico.Imballo)
        _report.SetParameterValue("SpeseBancarie", addDoubleZero(_datiDocumentoGenerico.SpeseBancarie))
        ' NumeroSpedizione is a pass-through, placed with the charges only because the layout
        ' groups them.
        _report.SetParameterValue("NumeroSpedizione", _datiDocumentoGenerico.NumeroSpedizione)

        ' The tax summary has five fixed rows, R1 to R5. Each row is a description, a taxable
        ' amount, a rate and a tax amount on the same index, and the four values of a row must
        ' come from the same rate. This method passes no sixth row.
        _report.SetParameterValue("DescrizioneIvaR1", _datiDocumentoGenerico.DescrizioneIvaR1)
        ' Rows R2 to R5 are always set, even when a document uses fewer rates. What an unused row
        ' prints depends on the value the data object holds for it.
        _report.SetParameterValue("DescrizioneIvaR2", _datiDocumentoGenerico.DescrizioneIvaR2)
        _report.SetParameterValue("DescrizioneIvaR3", _datiDocumentoGenerico.DescrizioneIvaR3)
        _report.SetParameterValue("DescrizioneIvaR4", _datiDocumentoGenerico.DescrizioneIvaR4)
        _report.SetParameterValue("DescrizioneIvaR5", _datiDocumentoGenerico.DescrizioneIvaR5)

        ' Taxable amount of each of the five rows, matching the description on the same R index
        ' above.
        _report.SetParameterValue("ImponibileIvaR1", addDoubleZero(_datiDocumentoGenerico.ImponibileIvaR1))
        _report.SetParameterValue("ImponibileIvaR2", addDoubleZero(_datiDocumentoGenerico.ImponibileIvaR2))
        _report.SetParameterValue("ImponibileIvaR3", addDoubleZero(_datiDocumentoGenerico.ImponibileIvaR3))
        _report.SetParameterValue("ImponibileIvaR4", addDoubleZero(_datiDocumentoGenerico.ImponibileIvaR4))
        _report.SetParameterValue("ImponibileIvaR5", addDoubleZero(_datiDocumentoGenerico.ImponibileIvaR5))

        ' Rates are passed as they come, not through addDoubleZero, in every document case.
        _report.SetParameterValue("AliquotaIvaR1", _datiDocumentoGenerico.AliquotaIvaR1)
        _report.SetParameterValue("AliquotaIvaR2", _datiDocumentoGenerico.AliquotaIvaR2)
        _report.SetParameterValue("AliquotaIvaR3", _datiDocumentoGenerico.AliquotaIvaR3)
        _report.SetParameterValue("AliquotaIvaR4", _datiDocumentoGenerico.AliquotaIvaR4)
        _report.SetParameterValue("AliquotaIvaR5", _datiDocumentoGenerico.AliquotaIvaR5)

        ' Tax amount per row. It is not calculated here from ImponibileIvaRn and AliquotaIvaRn, so
        ' the three values of a row must already agree in the data object.
        _report.SetParameterValue("ImportoIvaR1", addDoubleZero(_datiDocumentoGenerico.ImportoIvaR1))
        _report.SetParameterValue("ImportoIvaR2", addDoubleZero(_datiDocumentoGenerico.ImportoIvaR2))
        _report.SetParameterValue("ImportoIvaR3", addDoubleZero(_datiDocumentoGenerico.ImportoIvaR3))
        _report.SetParameterValue("ImportoIvaR4", addDoubleZero(_datiDocumentoGenerico.ImportoIvaR4))
        _report.SetParameterValue("ImportoIvaR5", addDoubleZero(_datiDocumentoGenerico.ImportoIvaR5))

        ' The totals come from their own properties and are not summed from R1 to R5. Whether they
        ' match the rows is up to the code that fills _datiDocumentoGenerico.
        _report.SetParameterValue("TotaleImponibile", addDoubleZero(_datiDocumentoGenerico.TotaleImponibile))
        _report.SetParameterValue("TotaleIva", addDoubleZero(_datiDocumentoGenerico.TotaleIva))

        ' SpeseArticolo15 and SpeseBolli are extra charges passed as stored, each formatted
        ' through addDoubleZero like the other amounts.
        _report.SetParameterValue("SpeseArticolo15", addDoubleZero(_datiDocumentoGenerico.SpeseArticolo15))
        _report.SetParameterValue("SpeseBolli", addDoubleZero(_datiDocumentoGenerico.SpeseBolli))
        ' Document total, advance deduction and amount due are three separate stored values. None
        ' is derived from another here.
        _report.SetParameterValue("TotaleDocumento", addDoubleZero(_datiDocumentoGenerico.TotaleDocumento))
        _report.SetParameterValue("AbbuonoAnticipo", addDoubleZero(_datiDocumentoGenerico.AbbuonoAnticipo))
        _report.SetParameterValue("TotaleDaPagare", addDoubleZero(_datiDocumentoGenerico.TotaleDaPagare))

        ' Transport details follow: carriers, pickup, port, appearance of goods, start of
        ' transport, transport handler and reason. All are passed unchanged, with no
        ' addDoubleZero.
        _report.SetParameterValue("ScadenzeEffetti", _datiDocumentoGenerico.ScadenzeEffetti)
        _report.SetParameterValue("Vettori", _datiDocumentoGenerico.Vettori)
        ' Pickup date and time are separate parameters, so the layout joins them if it shows them
        ' together.
        _report.SetParameterValue("DataRitiroMerce", _datiDocumentoGenerico.DataRitiroMerce)
        _report.SetParameterValue("OraRitiro", _datiDocumentoGenerico.OraRitiro)
        _report.SetParameterValue("Porto", _datiDocumentoGenerico.Porto)
        _report.SetParameterValue("AspettoEsterioreDeiBeni", _datiDocumentoGenerico.AspettoEsterioreDeiBeni)
        ' Start date and start time of transport are likewise split into two parameters.
        _report.SetParameterValue("DataInizioTrasporto", _datiDocumentoGenerico.DataInizioTrasporto)
        _report.SetParameterValue("OraInizio", _datiDocumentoGenerico.OraInizio)
        _report.SetParameterValue("TrasportoACura", _datiDocumentoGenerico.TrasportoACura)
        _report.SetParameterValue("CausaleDelTrasporto", _datiDocumentoGenerico.CausaleDelTrasporto)
        ' NumeroColli is passed unchanged in every document case that sets it, unlike Peso, whose
        ' handling varies by case.
        _report.SetParameterValue("NumeroColli", _datiDocumentoGenerico.NumeroColli)
        ' Peso goes in as it comes here, while the issued delivery note, invoice and fiscal
        ' receipt pass it through addDoubleZero.
        _report.SetParameterValue("Peso", _datiDocumentoGenerico.Peso)

      ' The delivery note layout has its own parameter set, with no Azienda, Destinatario or tax
      ' rows. The sender is spread over five fields and the recipient over a single destinatario
      ' field.
      Case _Enumerazioni.Report.DOCUMENTODITRASPORTO
        ' The delivery note's parameter names differ from the properties they read, for example
        ' ragSocMittenteVia from indirizzoMittente and intestazioneAzienda from
        ' intestazioneAziendaDest. Only the string on the left is looked up in the layout.
        _report.SetParameterValue("ragSocMittente", _datiDDT.ragSocMittente)
        _report.SetParameterValue("ragSocMittenteVia", _datiDDT.indirizzoMittente)
        _report.SetParameterValue("ragSocMittenteCAP", _datiDDT.CAPMittente)
        _report.SetParameterValue("ragSocMittenteCitta", _datiDDT.cittaMittente)
        _report.SetParameterValue("ragSocMittenteProvincia", _datiDDT.provinciaMittente)
        ' docTrasportoHeader is passed as stored, so any heading text is assembled before this
        ' method runs.
        _report.SetParameterValue("docTrasportoHeader", _datiDDT.docTrasportoHeader)
        _report.SetParameterValue("intestazioneAzienda", _datiDDT.intestazioneAziendaDest)
        ' The company code and VAT number are separate from intestazioneAzienda and are passed
        ' unchanged.
        _report.SetParameterValue("codiceAzienda", _datiDDT.codiceAzienda)
        _report.SetParameterValue("partitaIvaAzienda", _datiDDT.partitaIvaAzienda)
        ' A single recipient parameter, where the document cases use DestinatarioR1 to R4.
        _report.SetParameterValue("destinatario", _datiDDT.destinatario)
        ' The shipped quantity goes through addDoubleZero like the amounts that follow.
        _report.SetParameterValue("qtaEvasaInUdmRiord", addDoubleZero(_datiDDT.qtaEvasaInUdmRiord))
        ' Gross, net and discount totals are three stored values. This method does not check that
        ' net equals gross minus discount.
        _report.SetParameterValue("totLordo", addDoubleZero(_datiDDT.totLordo))
        _report.SetParameterValue("totNetto", addDoubleZero(_datiDDT.totNetto))
        _report.SetParameterValue("totSconto", addDoubleZero(_datiDDT.totSconto))

      ' Same block as the generic document plus destinazione and note, read from _datiDDTEMESSO.
      Case _Enumerazioni.Report.DOCUMENTODITRASPORTOEMESSO
        ' Each line reads _datiDDTEMESSO under the same parameter names as the generic document.
        ' When copying lines between these cases, the source object must be changed on every line,
        ' or the layout prints another document's data.
        _report.SetParameterValue("AziendaR1", _datiDDTEMESSO.AziendaR1)
        _report.SetParameterValue("AziendaR2", _datiDDTEMESSO.AziendaR2)
        _report.SetParameterValue("AziendaR3", _datiDDTEMESSO.AziendaR3)
        _report.SetParameterValue("AziendaR4", _datiDDTEMESSO.AziendaR4)
        _report.SetParameterValue("DestinatarioR1", _datiDDTEMESSO.DestinatarioR1)
        _report.SetParameterValue("DestinatarioR2", _datiDDTEMESSO.DestinatarioR2)
        _report.SetParameterValue("DestinatarioR3", _datiDDTEMESSO.DestinatarioR3)
        _report.SetParameterValue("DestinatarioR4", _datiDDTEMESSO.DestinatarioR4)
        _report.SetParameterValue("IntestatarioR1", _datiDDTEMESSO.IntestatarioR1)
        _report.SetParameterValue("IntestatarioR2", _datiDDTEMESSO.IntestatarioR2)
        _report.SetParameterValue("IntestatarioR3", _datiDDTEMESSO.IntestatarioR3)
        _report.SetParameterValue("IntestatarioR4", _datiDDTEMESSO.IntestatarioR4)
        _report.SetParameterValue("CodiceCliente", _datiDDTEMESSO.CodiceCliente)
        _report.SetParameterValue("PartitaIva", _datiDDTEMESSO.PartitaIva)
        _report.SetParameterValue("CodiceFiscale", _datiDDTEMESSO.CodiceFiscale)
        _report.SetParameterValue("Agente", _datiDDTEMESSO.Agente)
        _report.SetParameterValue("TipoDocumento", _datiDDTEMESSO.TipoDocumento)
        _report.SetParameterValue("NumeroDocumento", _datiDDTEMESSO.NumeroDocumento)
        _report.SetParameterValue("DataDocumento", _datiDDTEMESSO.DataDocumento)
        _report.SetParameterValue("DescrizionePagamento", _datiDDTEMESSO.DescrizionePagamento)
        _report.SetParameterValue("BancaAppoggio", _datiDDTEMESSO.BancaAppoggio)
        _report.SetParameterValue("Deposito", _datiDDTEMESSO.Deposito)

        ' Merchandise totals and discounts, formatted like the generic document's.
        _report.SetParameterValue("TotaleMerce", addDoubleZero(_datiDDTEMESSO.TotaleMerce))
        _report.SetParameterValue("ScontoSuTotale", addDoubleZero(_datiDDTEMESSO.ScontoSuTotale))
        _report.SetParameterValue("ScontoSuCliente", addDoubleZero(_datiDDTEMESSO.ScontoSuCliente))
        _report.SetParameterValue("TotaleNettoMerce", addDoubleZero(_datiDDTEMESSO.TotaleNettoMerce))

        ' Same handling of Trasporto, Imballo and SpeseBancarie as in the generic document.
        _report.SetParameterValue("Trasporto", _datiDDTEMESSO.Trasporto)
        _report.SetParameterValue("Imballo", _datiDDTEMESSO.Imballo)
        _report.SetParameterValue("SpeseBancarie", addDoubleZero(_datiDDTEMESSO.SpeseBancarie))
        _report.SetParameterValue("NumeroSpedizione", _datiDDTEMESSO.NumeroSpedizione)

        ' The five tax rows of the issued delivery note, description first, with the same index
        ' rule as in the generic document.
        _report.SetParameterValue("DescrizioneIvaR1", _datiDDTEMESSO.DescrizioneIvaR1)
        _report.SetParameterValue("DescrizioneIvaR2", _datiDDTEMESSO.DescrizioneIvaR2)
        _report.SetParameterValue("DescrizioneIvaR3", _datiDDTEMESSO.DescrizioneIvaR3)
        _report.SetParameterValue("DescrizioneIvaR4", _datiDDTEMESSO.DescrizioneIvaR4)
        _report.SetParameterValue("DescrizioneIvaR5", _datiDDTEMESSO.DescrizioneIvaR5)

        ' Taxable amount per row, formatted through addDoubleZero.
        _report.SetParameterValue("ImponibileIvaR1", addDoubleZero(_datiDDTEMESSO.ImponibileIvaR1))
        _report.SetParameterValue("ImponibileIvaR2", addDoubleZero(_datiDDTEMESSO.ImponibileIvaR2))
        _report.SetParameterValue("ImponibileIvaR3", addDoubleZero(_datiDDTEMESSO.ImponibileIvaR3))
        _report.SetParameterValue("ImponibileIvaR4", addDoubleZero(_datiDDTEMESSO.ImponibileIvaR4))
        _report.SetParameterValue("ImponibileIvaR5", addDoubleZero(_datiDDTEMESSO.ImponibileIvaR5))

        ' Rates go in unchanged, as in the other document cases.
        _report.SetParameterValue("AliquotaIvaR1", _datiDDTEMESSO.AliquotaIvaR1)
        _report.SetParameterValue("AliquotaIvaR2", _datiDDTEMESSO.AliquotaIvaR2)
        _report.SetParameterValue("AliquotaIvaR3", _datiDDTEMESSO.AliquotaIvaR3)
        _report.SetParameterValue("AliquotaIvaR4", _datiDDTEMESSO.AliquotaIvaR4)
        _report.SetParameterValue("AliquotaIvaR5", _datiDDTEMESSO.AliquotaIvaR5)

        ' Tax amount per row, formatted through addDoubleZero.
        _report.SetParameterValue("ImportoIvaR1", addDoubleZero(_datiDDTEMESSO.ImportoIvaR1))
        _report.SetParameterValue("ImportoIvaR2", addDoubleZero(_datiDDTEMESSO.ImportoIvaR2))
        _report.SetParameterValue("ImportoIvaR3", addDoubleZero(_datiDDTEMESSO.ImportoIvaR3))
        _report.SetParameterValue("ImportoIvaR4", addDoubleZero(_datiDDTEMESSO.ImportoIvaR4))
        _report.SetParameterValue("ImportoIvaR5", addDoubleZero(_datiDDTEMESSO.ImportoIvaR5))

        ' Totals come from their own properties and are not summed from the rows.
        _report.SetParameterValue("TotaleImponibile", addDoubleZero(_datiDDTEMESSO.TotaleImponibile))
        _report.SetParameterValue("TotaleIva", addDoubleZero(_datiDDTEMESSO.TotaleIva))

        ' Extra charges and final totals, each passed through addDoubleZero.
        _report.SetParameterValue("SpeseArticolo15", addDoubleZero(_datiDDTEMESSO.SpeseArticolo15))
        _report.SetParameterValue("SpeseBolli", addDoubleZero(_datiDDTEMESSO.SpeseBolli))
        _report.SetParameterValue("TotaleDocumento", addDoubleZero(_datiDDTEMESSO.TotaleDocumento))
        _report.SetParameterValue("AbbuonoAnticipo", addDoubleZero(_datiDDTEMESSO.AbbuonoAnticipo))
        _report.SetParameterValue("TotaleDaPagare", addDoubleZero(_datiDDTEMESSO.TotaleDaPagare))

        ' Transport fields passed unchanged, the same as in the generic document.
        _report.SetParameterValue("ScadenzeEffetti", _datiDDTEMESSO.ScadenzeEffetti)
        _report.SetParameterValue("Vettori", _datiDDTEMESSO.Vettori)
        _report.SetParameterValue("DataRitiroMerce", _datiDDTEMESSO.DataRitiroMerce)
        _report.SetParameterValue("OraRitiro", _datiDDTEMESSO.OraRitiro)
        _report.SetParameterValue("Porto", _datiDDTEMESSO.Porto)
        _report.SetParameterValue("AspettoEsterioreDeiBeni", _datiDDTEMESSO.AspettoEsterioreDeiBeni)
        _report.SetParameterValue("DataInizioTrasporto", _datiDDTEMESSO.DataInizioTrasporto)
        _report.SetParameterValue("OraInizio", _datiDDTEMESSO.OraInizio)
        _report.SetParameterValue("TrasportoACura", _datiDDTEMESSO.TrasportoACura)
        _report.SetParameterValue("CausaleDelTrasporto", _datiDDTEMESSO.CausaleDelTrasporto)
        _report.SetParameterValue("NumeroColli", _datiDDTEMESSO.NumeroColli)
        ' Unlike the generic document, Peso here goes through addDoubleZero.
        _report.SetParameterValue("Peso", addDoubleZero(_datiDDTEMESSO.Peso))

        ' The parameter names destinazione and note are lower case while the properties are
        ' capitalized. The strings must keep the spelling used in the layout.
        _report.SetParameterValue("destinazione", _datiDDTEMESSO.Destinazione)
        _report.SetParameterValue("note", _datiDDTEMESSO.Note)

      ' Same block as the issued delivery note, read from _datiFATTURAEMESSA, with three extra
      ' fields at the end.
      Case _Enumerazioni.Report.FATTURAEMESSA
        ' Invoice header block, read from _datiFATTURAEMESSA under the shared parameter names.
        _report.SetParameterValue("AziendaR1", _datiFATTURAEMESSA.AziendaR1)
        _report.SetParameterValue("AziendaR2", _datiFATTURAEMESSA.AziendaR2)
        _report.SetParameterValue("AziendaR3", _datiFATTURAEMESSA.AziendaR3)
        _report.SetParameterValue("AziendaR4", _datiFATTURAEMESSA.AziendaR4)
        _report.SetParameterValue("DestinatarioR1", _datiFATTURAEMESSA.DestinatarioR1)
        _report.SetParameterValue("DestinatarioR2", _datiFATTURAEMESSA.DestinatarioR2)
        _report.SetParameterValue("DestinatarioR3", _datiFATTURAEMESSA.DestinatarioR3)
        _report.SetParameterValue("DestinatarioR4", _datiFATTURAEMESSA.DestinatarioR4)
        _report.SetParameterValue("IntestatarioR1", _datiFATTURAEMESSA.IntestatarioR1)
        _report.SetParameterValue("IntestatarioR2", _datiFATTURAEMESSA.IntestatarioR2)
        _report.SetParameterValue("IntestatarioR3", _datiFATTURAEMESSA.IntestatarioR3)
        _report.SetParameterValue("IntestatarioR4", _datiFATTURAEMESSA.IntestatarioR4)
        _report.SetParameterValue("CodiceCliente", _datiFATTURAEMESSA.CodiceCliente)
        _report.SetParameterValue("PartitaIva", _datiFATTURAEMESSA.PartitaIva)
        _report.SetParameterValue("CodiceFiscale", _datiFATTURAEMESSA.CodiceFiscale)
        _report.SetParameterValue("Agente", _datiFATTURAEMESSA.Agente)
        _report.SetParameterValue("TipoDocumento", _datiFATTURAEMESSA.TipoDocumento)
        _report.SetParameterValue("NumeroDocumento", _datiFATTURAEMESSA.NumeroDocumento)
        _report.SetParameterValue("DataDocumento", _datiFATTURAEMESSA.DataDocumento)
        _report.SetParameterValue("DescrizionePagamento", _datiFATTURAEMESSA.DescrizionePagamento)
        _report.SetParameterValue("BancaAppoggio", _datiFATTURAEMESSA.BancaAppoggio)
        ' Deposito closes the descriptive header, and the amounts follow.
        _report.SetParameterValue("Deposito", _datiFATTURAEMESSA.Deposito)

        ' Merchandise totals and discounts through addDoubleZero.
        _report.SetParameterValue("TotaleMerce", addDoubleZero(_datiFATTURAEMESSA.TotaleMerce))
        _report.SetParameterValue("ScontoSuTotale", addDoubleZero(_datiFATTURAEMESSA.ScontoSuTotale))
        _report.SetParameterValue("ScontoSuCliente", addDoubleZero(_datiFATTURAEMESSA.ScontoSuCliente))
        _report.SetParameterValue("TotaleNettoMerce", addDoubleZero(_datiFATTURAEMESSA.TotaleNettoMerce))

        ' Trasporto and Imballo go in unchanged, SpeseBancarie through addDoubleZero, as in the
        ' other document cases.
        _report.SetParameterValue("Trasporto", _datiFATTURAEMESSA.Trasporto)
        _report.SetParameterValue("Imballo", _datiFATTURAEMESSA.Imballo)
        _report.SetParameterValue("SpeseBancarie", addDoubleZero(_datiFATTURAEMESSA.SpeseBancarie))
        _report.SetParameterValue("NumeroSpedizione", _datiFATTURAEMESSA.NumeroSpedizione)

        ' Five tax rows under the same index rule as the other document cases.
        _report.SetParameterValue("DescrizioneIvaR1", _datiFATTURAEMESSA.DescrizioneIvaR1)
        _report.SetParameterValue("DescrizioneIvaR2", _datiFATTURAEMESSA.DescrizioneIvaR2)
        _report.SetParameterValue("DescrizioneIvaR3", _datiFATTURAEMESSA.DescrizioneIvaR3)
        _report.SetParameterValue("DescrizioneIvaR4", _datiFATTURAEMESSA.DescrizioneIvaR4)
        _report.SetParameterValue("DescrizioneIvaR5", _datiFATTURAEMESSA.DescrizioneIvaR5)

        ' Taxable amount per row.
        _report.SetParameterValue("ImponibileIvaR1", addDoubleZero(_datiFATTURAEMESSA.ImponibileIvaR1))
        _report.SetParameterValue("ImponibileIvaR2", addDoubleZero(_datiFATTURAEMESSA.ImponibileIvaR2))
        _report.SetParameterValue("ImponibileIvaR3", addDoubleZero(_datiFATTURAEMESSA.ImponibileIvaR3))
        _report.SetParameterValue("ImponibileIvaR4", addDoubleZero(_datiFATTURAEMESSA.ImponibileIvaR4))
        _report.SetParameterValue("ImponibileIvaR5", addDoubleZero(_datiFATTURAEMESSA.ImponibileIvaR5))

        ' Rates passed unchanged.
        _report.SetParameterValue("AliquotaIvaR1", _datiFATTURAEMESSA.AliquotaIvaR1)
        _report.SetParameterValue("AliquotaIvaR2", _datiFATTURAEMESSA.AliquotaIvaR2)
        _report.SetParameterValue("AliquotaIvaR3", _datiFATTURAEMESSA.AliquotaIvaR3)
        _report.SetParameterValue("AliquotaIvaR4", _datiFATTURAEMESSA.AliquotaIvaR4)
        _report.SetParameterValue("AliquotaIvaR5", _datiFATTURAEMESSA.AliquotaIvaR5)

        ' Tax amount per row. It is not recomputed here.
        _report.SetParameterValue("ImportoIvaR1", addDoubleZero(_datiFATTURAEMESSA.ImportoIvaR1))
        _report.SetParameterValue("ImportoIvaR2", addDoubleZero(_datiFATTURAEMESSA.ImportoIvaR2))
        _report.SetParameterValue("ImportoIvaR3", addDoubleZero(_datiFATTURAEMESSA.ImportoIvaR3))
        _report.SetParameterValue("ImportoIvaR4", addDoubleZero(_datiFATTURAEMESSA.ImportoIvaR4))
        _report.SetParameterValue("ImportoIvaR5", addDoubleZero(_datiFATTURAEMESSA.ImportoIvaR5))

        ' Invoice totals, taken as stored.
        _report.SetParameterValue("TotaleImponibile", addDoubleZero(_datiFATTURAEMESSA.TotaleImponibile))
        _report.SetParameterValue("TotaleIva", addDoubleZero(_datiFATTURAEMESSA.TotaleIva))

        ' Charges and final amounts through addDoubleZero.
        _report.SetParameterValue("SpeseArticolo15", addDoubleZero(_datiFATTURAEMESSA.SpeseArticolo15))
        _report.SetParameterValue("SpeseBolli", addDoubleZero(_datiFATTURAEMESSA.SpeseBolli))
        _report.SetParameterValue("TotaleDocumento", addDoubleZero(_datiFATTURAEMESSA.TotaleDocumento))
        _report.SetParameterValue("AbbuonoAnticipo", addDoubleZero(_datiFATTURAEMESSA.AbbuonoAnticipo))
        _report.SetParameterValue("TotaleDaPagare", addDoubleZero(_datiFATTURAEMESSA.TotaleDaPagare))

        ' Transport fields as they come.
        _report.SetParameterValue("ScadenzeEffetti", _datiFATTURAEMESSA.ScadenzeEffetti)
        _report.SetParameterValue("Vettori", _datiFATTURAEMESSA.Vettori)
        _report.SetParameterValue("DataRitiroMerce", _datiFATTURAEMESSA.DataRitiroMerce)
        _report.SetParameterValue("OraRitiro", _datiFATTURAEMESSA.OraRitiro)
        _report.SetParameterValue("Porto", _datiFATTURAEMESSA.Porto)
        _report.SetParameterValue("AspettoEsterioreDeiBeni", _datiFATTURAEMESSA.AspettoEsterioreDeiBeni)
        _report.SetParameterValue("DataInizioTrasporto", _datiFATTURAEMESSA.DataInizioTrasporto)
        _report.SetParameterValue("OraInizio", _datiFATTURAEMESSA.OraInizio)
        _report.SetParameterValue("TrasportoACura", _datiFATTURAEMESSA.TrasportoACura)
        _report.SetParameterValue("CausaleDelTrasporto", _datiFATTURAEMESSA.CausaleDelTrasporto)
        _report.SetParameterValue("NumeroColli", _datiFATTURAEMESSA.NumeroColli)
        ' Peso goes through addDoubleZero, as in the issued delivery note.
        _report.SetParameterValue("Peso", addDoubleZero(_datiFATTURAEMESSA.Peso))

        ' Only the issued invoice adds note_sensibili, azienda_corrente and iban on top of the
        ' common block. The issued delivery note and the fiscal receipt stop at note.
        _report.SetParameterValue("destinazione", _datiFATTURAEMESSA.Destinazione)
        _report.SetParameterValue("note", _datiFATTURAEMESSA.Note)
        _report.SetParameterValue("note_sensibili", _datiFATTURAEMESSA.note_sensibili)
        ' The current company and the IBAN are passed unchanged, so any formatting is done when
        ' _datiFATTURAEMESSA is filled.
        _report.SetParameterValue("azienda_corrente", _datiFATTURAEMESSA.azienda_corrente)
        _report.SetParameterValue("iban", _datiFATTURAEMESSA.iban)


      ' Value-card layout: eight parameters read from _datiCARTAVALORIEMESSA. None goes through
      ' addDoubleZero, and no form-level field is read.
      Case _Enumerazioni.Report.CARTAVALORIEMESSA
        ' The card number goes in as stored, with no formatting.
        _report.SetParameterValue("numeroCartaValori", _datiCARTAVALORIEMESSA.numeroCartaValori)
        _report.SetParameterValue("acquirente", _datiCARTAVALORIEMESSA.acquirente)
        _report.SetParameterValue("domicilioFiscale", _datiCARTAVALORIEMESSA.domicilioFiscale)
        ' A single parameter takes either a tax code or a VAT number. Nothing here tells the two
        ' apart.
        _report.SetParameterValue("codiceFiscaleOIva", _datiCARTAVALORIEMESSA.codiceFiscaleOIva)
        ' Owner surname, first name and municipality are separate parameters, so the layout
        ' arranges them.
        _report.SetParameterValue("proprietarioCognome", _datiCARTAVALORIEMESSA.proprietarioCognome)
        _report.SetParameterValue("proprietarioNome", _datiCARTAVALORIEMESSA.proprietarioNome)
        _report.SetParameterValue("proprietarioComune", _datiCARTAVALORIEMESSA.proprietarioComune)
        ' The parameter is named Nriv while the value comes from proprietarioNriv. Only the
        ' parameter name has to match the layout.
        _report.SetParameterValue("Nriv", _datiCARTAVALORIEMESSA.proprietarioNriv)

      ' Quantities and amounts, including numeroU88, go through addDoubleZero. The address and
      ' name fields go in as they come.
      Case _Enumerazioni.Report.U88PATENTINO
        ' These totals are all stored values. For example, importoNetto is not derived here from
        ' totaleImportoLordo and aggi, so any relationship among them is kept by whoever fills
        ' _datiU88PATENTINO.
        _report.SetParameterValue("totaleQuantita", addDoubleZero(_datiU88PATENTINO.totaleQuantita))
        _report.SetParameterValue("totaleImportoLordo", addDoubleZero(_datiU88PATENTINO.totaleImportoLordo))
        _report.SetParameterValue("aggi", addDoubleZero(_datiU88PATENTINO.aggi))
        _report.SetParameterValue("importoNetto", addDoubleZero(_datiU88PATENTINO.importoNetto))
        _report.SetParameterValue("daziDoganali", addDoubleZero(_datiU88PATENTINO.daziDoganali))
        _report.SetParameterValue("importoComplessivo", addDoubleZero(_datiU88PATENTINO.importoComplessivo))
        _report.SetParameterValue("numeroU88", addDoubleZero(_datiU88PATENTINO.numeroU88))

        ' Customer address and name, passed unchanged.
        _report.SetParameterValue("comune", _datiU88PATENTINO.comune)
        _report.SetParameterValue("via", _datiU88PATENTINO.via)
        _report.SetParameterValue("cliente", _datiU88PATENTINO.cliente)

        ' Shop street, municipality and number. The parameter cognome also appears in the fax case
        ' below, but each name is looked up only in the layout loaded for its own case.
        _report.SetParameterValue("viarivendita", _datiU88PATENTINO.viarivendita)
        _report.SetParameterValue("comuneRivendita", _datiU88PATENTINO.comuneRivendita)
        _report.SetParameterValue("nrivendita", _datiU88PATENTINO.nrivendita)
        _report.SetParameterValue("cognome", _datiU88PATENTINO.cognome)

      ' Same block as the issued delivery note, read from _datiRICEVUTEFISCALI.
      Case _Enumerazioni.Report.RICEVUTEFISCALI
        ' Fiscal receipt header block, read from _datiRICEVUTEFISCALI under the shared parameter
        ' names.
        _report.SetParameterValue("AziendaR1", _datiRICEVUTEFISCALI.AziendaR1)
        _report.SetParameterValue("AziendaR2", _datiRICEVUTEFISCALI.AziendaR2)
        _report.SetParameterValue("AziendaR3", _datiRICEVUTEFISCALI.AziendaR3)
        _report.SetParameterValue("AziendaR4", _datiRICEVUTEFISCALI.AziendaR4)
        _report.SetParameterValue("DestinatarioR1", _datiRICEVUTEFISCALI.DestinatarioR1)
        _report.SetParameterValue("DestinatarioR2", _datiRICEVUTEFISCALI.DestinatarioR2)
        _report.SetParameterValue("DestinatarioR3", _datiRICEVUTEFISCALI.DestinatarioR3)
        _report.SetParameterValue("DestinatarioR4", _datiRICEVUTEFISCALI.DestinatarioR4)
        _report.SetParameterValue("IntestatarioR1", _datiRICEVUTEFISCALI.IntestatarioR1)
        _report.SetParameterValue("IntestatarioR2", _datiRICEVUTEFISCALI.IntestatarioR2)
        _report.SetParameterValue("IntestatarioR3", _datiRICEVUTEFISCALI.IntestatarioR3)
        _report.SetParameterValue("IntestatarioR4", _datiRICEVUTEFISCALI.IntestatarioR4)
        _report.SetParameterValue("CodiceCliente", _datiRICEVUTEFISCALI.CodiceCliente)
        _report.SetParameterValue("PartitaIva", _datiRICEVUTEFISCALI.PartitaIva)
        _report.SetParameterValue("CodiceFiscale", _datiRICEVUTEFISCALI.CodiceFiscale)
        _report.SetParameterValue("Agente", _datiRICEVUTEFISCALI.Agente)
        _report.SetParameterValue("TipoDocumento", _datiRICEVUTEFISCALI.TipoDocumento)
        _report.SetParameterValue("NumeroDocumento", _datiRICEVUTEFISCALI.NumeroDocumento)
        _report.SetParameterValue("DataDocumento", _datiRICEVUTEFISCALI.DataDocumento)
        _report.SetParameterValue("DescrizionePagamento", _datiRICEVUTEFISCALI.DescrizionePagamento)
        _report.SetParameterValue("BancaAppoggio", _datiRICEVUTEFISCALI.BancaAppoggio)
        _report.SetParameterValue("Deposito", _datiRICEVUTEFISCALI.Deposito)

        ' Merchandise totals and discounts, formatted through addDoubleZero.
        _report.SetParameterValue("TotaleMerce", addDoubleZero(_datiRICEVUTEFISCALI.TotaleMerce))
        _report.SetParameterValue("ScontoSuTotale", addDoubleZero(_datiRICEVUTEFISCALI.ScontoSuTotale))
        _report.SetParameterValue("ScontoSuCliente", addDoubleZero(_datiRICEVUTEFISCALI.ScontoSuCliente))
        _report.SetParameterValue("TotaleNettoMerce", addDoubleZero(_datiRICEVUTEFISCALI.TotaleNettoMerce))

        ' Same charge handling as the other document cases.
        _report.SetParameterValue("Trasporto", _datiRICEVUTEFISCALI.Trasporto)
        _report.SetParameterValue("Imballo", _datiRICEVUTEFISCALI.Imballo)
        _report.SetParameterValue("SpeseBancarie", addDoubleZero(_datiRICEVUTEFISCALI.SpeseBancarie))
        _report.SetParameterValue("NumeroSpedizione", _datiRICEVUTEFISCALI.NumeroSpedizione)

        ' Five tax rows following the shared index rule.
        _report.SetParameterValue("DescrizioneIvaR1", _datiRICEVUTEFISCALI.DescrizioneIvaR1)
        _report.SetParameterValue("DescrizioneIvaR2", _datiRICEVUTEFISCALI.DescrizioneIvaR2)
        _report.SetParameterValue("DescrizioneIvaR3", _datiRICEVUTEFISCALI.DescrizioneIvaR3)
        _report.SetParameterValue("DescrizioneIvaR4", _datiRICEVUTEFISCALI.DescrizioneIvaR4)
        _report.SetParameterValue("DescrizioneIvaR5", _datiRICEVUTEFISCALI.DescrizioneIvaR5)

        ' Taxable amount per row.
        _report.SetParameterValue("ImponibileIvaR1", addDoubleZero(_datiRICEVUTEFISCALI.ImponibileIvaR1))
        _report.SetParameterValue("ImponibileIvaR2", addDoubleZero(_datiRICEVUTEFISCALI.ImponibileIvaR2))
        _report.SetParameterValue("ImponibileIvaR3", addDoubleZero(_datiRICEVUTEFISCALI.ImponibileIvaR3))
        _report.SetParameterValue("ImponibileIvaR4", addDoubleZero(_datiRICEVUTEFISCALI.ImponibileIvaR4))
        _report.SetParameterValue("ImponibileIvaR5", addDoubleZero(_datiRICEVUTEFISCALI.ImponibileIvaR5))

        ' Rates unchanged.
        _report.SetParameterValue("AliquotaIvaR1", _datiRICEVUTEFISCALI.AliquotaIvaR1)
        _report.SetParameterValue("AliquotaIvaR2", _datiRICEVUTEFISCALI.AliquotaIvaR2)
        _report.SetParameterValue("AliquotaIvaR3", _datiRICEVUTEFISCALI.AliquotaIvaR3)
        _report.SetParameterValue("AliquotaIvaR4", _datiRICEVUTEFISCALI.AliquotaIvaR4)
        _report.SetParameterValue("AliquotaIvaR5", _datiRICEVUTEFISCALI.AliquotaIvaR5)

        ' Tax amount per row, formatted.
        _report.SetParameterValue("ImportoIvaR1", addDoubleZero(_datiRICEVUTEFISCALI.ImportoIvaR1))
        _report.SetParameterValue("ImportoIvaR2", addDoubleZero(_datiRICEVUTEFISCALI.ImportoIvaR2))
        _report.SetParameterValue("ImportoIvaR3", addDoubleZero(_datiRICEVUTEFISCALI.ImportoIvaR3))
        _report.SetParameterValue("ImportoIvaR4", addDoubleZero(_datiRICEVUTEFISCALI.ImportoIvaR4))
        _report.SetParameterValue("ImportoIvaR5", addDoubleZero(_datiRICEVUTEFISCALI.ImportoIvaR5))

        ' Stored totals, not summed from the rows.
        _report.SetParameterValue("TotaleImponibile", addDoubleZero(_datiRICEVUTEFISCALI.TotaleImponibile))
        _report.SetParameterValue("TotaleIva", addDoubleZero(_datiRICEVUTEFISCALI.TotaleIva))

        ' Charges and final amounts through addDoubleZero.
        _report.SetParameterValue("SpeseArticolo15", addDoubleZero(_datiRICEVUTEFISCALI.SpeseArticolo15))
        _report.SetParameterValue("SpeseBolli", addDoubleZero(_datiRICEVUTEFISCALI.SpeseBolli))
        _report.SetParameterValue("TotaleDocumento", addDoubleZero(_datiRICEVUTEFISCALI.TotaleDocumento))
        _report.SetParameterValue("AbbuonoAnticipo", addDoubleZero(_datiRICEVUTEFISCALI.AbbuonoAnticipo))
        _report.SetParameterValue("TotaleDaPagare", addDoubleZero(_datiRICEVUTEFISCALI.TotaleDaPagare))

        ' Transport fields as they come.
        _report.SetParameterValue("ScadenzeEffetti", _datiRICEVUTEFISCALI.ScadenzeEffetti)
        _report.SetParameterValue("Vettori", _datiRICEVUTEFISCALI.Vettori)
        _report.SetParameterValue("DataRitiroMerce", _datiRICEVUTEFISCALI.DataRitiroMerce)
        _report.SetParameterValue("OraRitiro", _datiRICEVUTEFISCALI.OraRitiro)
        _report.SetParameterValue("Porto", _datiRICEVUTEFISCALI.Porto)
        _report.SetParameterValue("AspettoEsterioreDeiBeni", _datiRICEVUTEFISCALI.AspettoEsterioreDeiBeni)
        _report.SetParameterValue("DataInizioTrasporto", _datiRICEVUTEFISCALI.DataInizioTrasporto)
        _report.SetParameterValue("OraInizio", _datiRICEVUTEFISCALI.OraInizio)
        _report.SetParameterValue("TrasportoACura", _datiRICEVUTEFISCALI.TrasportoACura)
        _report.SetParameterValue("CausaleDelTrasporto", _datiRICEVUTEFISCALI.CausaleDelTrasporto)
        _report.SetParameterValue("NumeroColli", _datiRICEVUTEFISCALI.NumeroColli)
        ' Peso through addDoubleZero, as in the issued delivery note and the invoice.
        _report.SetParameterValue("Peso", addDoubleZero(_datiRICEVUTEFISCALI.Peso))

        ' The receipt passes destinazione and note but none of the invoice-only extra fields.
        _report.SetParameterValue("destinazione", _datiRICEVUTEFISCALI.Destinazione)

        _report.SetParameterValue("note", _datiRICEVUTEFISCALI.Note)

      ' The fax form's fields are all passed unchanged, with no addDoubleZero. Any formatting
      ' they need has to be done when _datiU88DATAFAX is filled.
      Case _Enumerazioni.Report.U88DATAFAX
        ' Header of the fax form, read entirely from _datiU88DATAFAX.
        _report.SetParameterValue("DepFisc", _datiU88DATAFAX.DepFisc)
        _report.SetParameterValue("NumRiv", _datiU88DATAFAX.NumRiv)
        _report.SetParameterValue("Comune", _datiU88DATAFAX.Comune)
        _report.SetParameterValue("Titolare", _datiU88DATAFAX.Titolare)

        ' The lower-case codice_cliente here is a different parameter name from the CodiceCliente
        ' of the document cases. Each must match its own layout.
        _report.SetParameterValue("codice_cliente", _datiU88DATAFAX.codice_cliente)
        _report.SetParameterValue("cognome", _datiU88DATAFAX.cognome)
        _report.SetParameterValue("nome", _datiU88DATAFAX.nome)
        _report.SetParameterValue("tel", _datiU88DATAFAX.tel)

        ' Four RichNum parameters and Tipo, all passed as stored.
        _report.SetParameterValue("RichNum01", _datiU88DATAFAX.RichNum01)
        _report.SetParameterValue("RichNum02", _datiU88DATAFAX.RichNum02)
        _report.SetParameterValue("RichNum03", _datiU88DATAFAX.RichNum03)
        _report.SetParameterValue("RichNum04", _datiU88DATAFAX.RichNum04)
        _report.SetParameterValue("Tipo", _datiU88DATAFAX.Tipo)

        ' Each of G01 to T07 is read from the property with the same name. The layout's names and
        ' the property names change together only if both are edited.
        _report.SetParameterValue("G01", _datiU88DATAFAX.G01)
        _report.SetParameterValue("G02", _datiU88DATAFAX.G02)

        _report.SetParameterValue("M01", _datiU88DATAFAX.M01)
        _report.SetParameterValue("M02", _datiU88DATAFAX.M02)

        _report.SetParameterValue("A01", _datiU88DATAFAX.A01)
        _report.SetParameterValue("A02", _datiU88DATAFAX.A02)

        ' T01 to T05 and T06 to T07 are two separate runs of calls but belong to one parameter
        ' family, so a new Tn must be added in sequence here.
        _report.SetParameterValue("T01", _datiU88DATAFAX.T01)
        _report.SetParameterValue("T02", _datiU88DATAFAX.T02)
        _report.SetParameterValue("T03", _datiU88DATAFAX.T03)
        _report.SetParameterValue("T04", _datiU88DATAFAX.T04)
        _report.SetParameterValue("T05", _datiU88DATAFAX.T05)

        _report.SetParameterValue("T06", _datiU88DATAFAX.T06)
        _report.SetParameterValue("T07", _datiU88DATAFAX.T07)

      ' The eight order statistics, external and internal, set the same four parameters with the
      ' depot from _azienda. Each has its own case, so a change to one layout's parameters needs
      ' only its own case changed.
      Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_IN_COMPILAZIONE
        ' External orders in compilation. Dates, company and depot all come from form fields, with
        ' no data object involved.
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        _report.SetParameterValue("depositoAzienda", _azienda)

      ' External orders in shipment. This case is identical in its parameters to the one above.
      Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_IN_SPEDIZIONE
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        _report.SetParameterValue("depositoAzienda", _azienda)

      ' External orders in fulfilment, with the same four parameters.
      Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_IN_EVASIONE
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        _report.SetParameterValue("depositoAzienda", _azienda)

      ' External orders to settle, with the same four parameters.
      Case _Enumerazioni.Report.STATISTICA_ORDINI_ESTERNI_DA_SALDARE
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        _report.SetParameterValue("depositoAzienda", _azienda)

      ' Internal orders in compilation. Its parameters match the external ones, with the depot
      ' from _azienda.
      Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_COMPILAZIONE
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        _report.SetParameterValue("depositoAzienda", _azienda)

      ' Internal orders in shipment, with the same four parameters.
      Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_SPEDIZIONE
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        _report.SetParameterValue("depositoAzienda", _azienda)

      ' Internal orders in fulfilment, with the same four parameters.
      Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_EVASIONE
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        _report.SetParameterValue("depositoAzienda", _azienda)

      ' Internal orders to settle, with the same four parameters.
      Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_DA_SALDARE
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        _report.SetParameterValue("depositoAzienda", _azienda)

      ' Internal orders in reception also sets the same four parameters, with the depot from
      ' _azienda.
      Case _Enumerazioni.Report.STATISTICA_ORDINI_INTERNI_IN_RICEZIONE
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        _report.SetParameterValue("depositoAzienda", _azienda)

      ' The meal-voucher invoice's amounts go through addDoubleZero. Names, codes, dates,
      ' TipoVariazione and TipoVariazioneAggiuntiva are passed as they come.
      Case _Enumerazioni.Report.BUONIPASTO
        ' Four issuer lines, R1 to R4, filled the same way as the AziendaR lines of the document
        ' cases but from _datiREPORTBUONIPASTO.
        _report.SetParameterValue("SocietaEmittenteR1", _datiREPORTBUONIPASTO.SocietaEmittenteR1)
        _report.SetParameterValue("SocietaEmittenteR2", _datiREPORTBUONIPASTO.SocietaEmittenteR2)
        _report.SetParameterValue("SocietaEmittenteR3", _datiREPORTBUONIPASTO.SocietaEmittenteR3)
        _report.SetParameterValue("SocietaEmittenteR4", _datiREPORTBUONIPASTO.SocietaEmittenteR4)
        ' Affiliate code, invoice number and date pass through unchanged.
        _report.SetParameterValue("CodiceAffiliato", _datiREPORTBUONIPASTO.CodiceAffiliato)
        _report.SetParameterValue("NumeroFattura", _datiREPORTBUONIPASTO.NumeroFattura)
        _report.SetParameterValue("DataFattura", _datiREPORTBUONIPASTO.DataFattura)
        ' The issuer's tax code and VAT number carry the SE suffix in both the parameter and the
        ' property.
        _report.SetParameterValue("CodiceFiscaleSE", _datiREPORTBUONIPASTO.CodiceFiscaleSE)
        _report.SetParameterValue("PartitaIVASE", _datiREPORTBUONIPASTO.PartitaIVASE)
        ' Recipient lines reuse the DestinatarioR1 to R4 names of the document cases, here fed
        ' from the meal-voucher data.
        _report.SetParameterValue("DestinatarioR1", _datiREPORTBUONIPASTO.DestinatarioR1)
        _report.SetParameterValue("DestinatarioR2", _datiREPORTBUONIPASTO.DestinatarioR2)
        _report.SetParameterValue("DestinatarioR3", _datiREPORTBUONIPASTO.DestinatarioR3)
        _report.SetParameterValue("DestinatarioR4", _datiREPORTBUONIPASTO.DestinatarioR4)
        ' Variazione is formatted while its companion TipoVariazione is passed as text. The two
        ' together describe one adjustment.
        _report.SetParameterValue("Variazione", addDoubleZero(_datiREPORTBUONIPASTO.Variazione))
        _report.SetParameterValue("TipoVariazione", _datiREPORTBUONIPASTO.TipoVariazione)
        ' ImportoScontato is a stored value and is not derived here from Variazione.
        _report.SetParameterValue("ImportoScontato", addDoubleZero(_datiREPORTBUONIPASTO.ImportoScontato))

        ' Scorporo, Imponibile, Iva10 and Totale are all taken as stored. This method computes
        ' none of them from the others.
        _report.SetParameterValue("Scorporo", addDoubleZero(_datiREPORTBUONIPASTO.Scorporo))
        _report.SetParameterValue("Imponibile", addDoubleZero(_datiREPORTBUONIPASTO.Imponibile))
        _report.SetParameterValue("Iva10", addDoubleZero(_datiREPORTBUONIPASTO.Iva10))
        _report.SetParameterValue("Totale", addDoubleZero(_datiREPORTBUONIPASTO.Totale))
        ' The value is read from scontoAggiuntivo in lower case. VB ignores the case of the
        ' property name, and the string on the left keeps the spelling the layout uses.
        _report.SetParameterValue("ScontoAggiuntivo", addDoubleZero(_datiREPORTBUONIPASTO.scontoAggiuntivo))
        ' TipoVariazioneAggiuntiva accompanies ScontoAggiuntivo the way TipoVariazione accompanies
        ' Variazione.
        _report.SetParameterValue("TipoVariazioneAggiuntiva", _datiREPORTBUONIPASTO.TipoVariazioneAggiuntiva)

      ' Movement statistics, the item register and the fidelity card printout receive no
      ' parameters from this method.
      Case _Enumerazioni.Report.STATISTICA_MOVIMENTI

      ' An empty Case in VB simply leaves the Select. Listing the type has the same effect as
      ' omitting it, but it records that the layout needs nothing here.
      Case _Enumerazioni.Report.ANAGRAFICA_ARTICOLI

      ' Sales split dynamically: the four common parameters plus two strings built from
      ' _suddivisePer.
      Case _Enumerazioni.Report.STATISTICA_VENDITE_SUDDIVISE_DINAMICAMENTE
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        _report.SetParameterValue("depositoAzienda", _azienda)
        ' With _suddivisePer = "Categoria" the two parameters get "suddivise per Categoria" and
        ' "Categoria:". If _suddivisePer is Nothing or empty, VB concatenation treats it as an
        ' empty string and the layout gets "suddivise per " and ":".
        _report.SetParameterValue("suddivisePer", "suddivise per " & _suddivisePer)
        _report.SetParameterValue("nomeSuddivisore", _suddivisePer & ":")

      ' Empty case, so the fidelity card printout gets no parameters from this method.
      Case _Enumerazioni.Report.STAMPAFIDELITYCARDS

      ' The call order differs from other cases, with the company name first. That has no effect,
      ' because each call names its parameter.
      Case _Enumerazioni.Report.STATISTICA_VENDITE_FIDELITY
        ' The fidelity statistics take only the company name and the date range. No depot
        ' parameter is set for them.
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)

      ' Fidelity movements take the same three parameters as the fidelity sales statistic.
      Case _Enumerazioni.Report.STATISTICA_MOVIMENTI_FIDELITY
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)

      ' The detailed certificate sets the same fields as the simplified one minus DestinatarioR5
      ' to R7 and the payment fields.
      Case _Enumerazioni.Report.STAMPA_ATTESTATO_VENDITA_DETTAGLIATO
        ' The detailed certificate reads header lines from _datiAttestatoVenditaEmesso and the
        ' dates, company and depot from form fields.
        _report.SetParameterValue("AziendaR1", _datiAttestatoVenditaEmesso.AziendaR1)
        _report.SetParameterValue("AziendaR2", _datiAttestatoVenditaEmesso.AziendaR2)
        _report.SetParameterValue("AziendaR3", _datiAttestatoVenditaEmesso.AziendaR3)
        _report.SetParameterValue("AziendaR4", _datiAttestatoVenditaEmesso.AziendaR4)
        _report.SetParameterValue("DestinatarioR1", _datiAttestatoVenditaEmesso.DestinatarioR1)
        _report.SetParameterValue("DestinatarioR2", _datiAttestatoVenditaEmesso.DestinatarioR2)
        _report.SetParameterValue("DestinatarioR3", _datiAttestatoVenditaEmesso.DestinatarioR3)
        _report.SetParameterValue("DestinatarioR4", _datiAttestatoVenditaEmesso.DestinatarioR4)
        ' The layout's parameter is Numero, fed from NumeroDocumento.
        _report.SetParameterValue("Numero", _datiAttestatoVenditaEmesso.NumeroDocumento)
        ' The date range comes from the form fields, not from the certificate object.
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        _report.SetParameterValue("depositoAzienda", _azienda)
        ' The customer comes from _cliente, not from _datiAttestatoVenditaEmesso, so both must
        ' be set before this runs.
        _report.SetParameterValue("cliente", _cliente)
        ' OmettiDate is passed together with the date range and DataDocumento, so all of them
        ' must be set before this method runs.
        _report.SetParameterValue("OmettiDate", _datiAttestatoVenditaEmesso.OmettiDate)
        ' DataDocumento is taken from the certificate object, separately from the range set above.
        _report.SetParameterValue("DataDocumento", _datiAttestatoVenditaEmesso.DataDocumento)

      ' The simplified certificate reads the same _datiAttestatoVenditaEmesso as the detailed
      ' one, but adds DestinatarioR5 to R7, Note, Banca, Iban and Pagamento. Values needed only
      ' by this layout must still be filled on the shared object.
      Case _Enumerazioni.Report.STAMPA_ATTESTATO_VENDITA_SEMPLIFICATO
        ' Header lines, the same as in the detailed certificate.
        _report.SetParameterValue("AziendaR1", _datiAttestatoVenditaEmesso.AziendaR1)
        _report.SetParameterValue("AziendaR2", _datiAttestatoVenditaEmesso.AziendaR2)
        _report.SetParameterValue("AziendaR3", _datiAttestatoVenditaEmesso.AziendaR3)
        _report.SetParameterValue("AziendaR4", _datiAttestatoVenditaEmesso.AziendaR4)
        _report.SetParameterValue("DestinatarioR1", _datiAttestatoVenditaEmesso.DestinatarioR1)
        _report.SetParameterValue("DestinatarioR2", _datiAttestatoVenditaEmesso.DestinatarioR2)
        _report.SetParameterValue("DestinatarioR3", _datiAttestatoVenditaEmesso.DestinatarioR3)
        _report.SetParameterValue("DestinatarioR4", _datiAttestatoVenditaEmesso.DestinatarioR4)
        ' DestinatarioR5 and R6 exist only for this layout, and R7 is set further down.
        _report.SetParameterValue("DestinatarioR5", _datiAttestatoVenditaEmesso.DestinatarioR5)
        _report.SetParameterValue("DestinatarioR6", _datiAttestatoVenditaEmesso.DestinatarioR6)
        ' Numero is again fed from NumeroDocumento.
        _report.SetParameterValue("Numero", _datiAttestatoVenditaEmesso.NumeroDocumento)
        _report.SetParameterValue("dataInizioVendita", _dataInizioVenditaArticoli)
        _report.SetParameterValue("dataFineVendita", _dataFineVenditaArticoli)
        _report.SetParameterValue("nomeRagioneSociale", _ragioneSociale)
        _report.SetParameterValue("depositoAzienda", _azienda)
        _report.SetParameterValue("cliente", _cliente)
        ' DestinatarioR7 is set after cliente. The position makes no difference, because every
        ' call names its parameter.
        _report.SetParameterValue("DestinatarioR7", _datiAttestatoVenditaEmesso.DestinatarioR7)
        ' Note, with a capital N, is this layout's own name and is distinct from the lower-case
        ' note of the document cases.
        _report.SetParameterValue("Note", _datiAttestatoVenditaEmesso.Note)
        ' Banca, Iban and Pagamento are this layout's names. They differ from the BancaAppoggio
        ' and DescrizionePagamento names used by the document cases.
        _report.SetParameterValue("Banca", _datiAttestatoVenditaEmesso.Banca)
        _report.SetParameterValue("Iban", _datiAttestatoVenditaEmesso.Iban)
        _report.SetParameterValue("Pagamento", _datiAttestatoVenditaEmesso.Pagamento)
        ' OmettiDate and DataDocumento come last, as in the detailed certificate.
        _report.SetParameterValue("OmettiDate", _datiAttestatoVenditaEmesso.OmettiDate)
        _report.SetParameterValue("DataDocumento", _datiAttestatoVenditaEmesso.DataDocumento)

    End Select


  End Sub


End Class
