Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableRPT_FATTURASEMPLIFICATA = CType(MyBase.Tables("RPT_FATTURASEMPLIFICATA"),RPT_FATTURASEMPLIFICATADataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_FATTURASEMPLIFICATA) Is Nothing) Then
                Me.tableRPT_FATTURASEMPLIFICATA.InitVars
            End If
        End If
        Me.tableRPT_FATTURADETTAGLIATA = CType(MyBase.Tables("RPT_FATTURADETTAGLIATA"),RPT_FATTURADETTAGLIATADataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_FATTURADETTAGLIATA) Is Nothing) Then
                Me.tableRPT_FATTURADETTAGLIATA.InitVars
            End If
        End If
        Me.tableRPT_RESI = CType(MyBase.Tables("RPT_RESI"),RPT_RESIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_RESI) Is Nothing) Then
                Me.tableRPT_RESI.InitVars
            End If
        End If
        Me.tableRPT_FATTUREEMESSE = CType(MyBase.Tables("RPT_FATTUREEMESSE"),RPT_FATTUREEMESSEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_FATTUREEMESSE) Is Nothing) Then
                Me.tableRPT_FATTUREEMESSE.InitVars
            End If
        End If
        Me.tableRPT_REPORTTABACCHI = CType(MyBase.Tables("RPT_REPORTTABACCHI"),RPT_REPORTTABACCHIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_REPORTTABACCHI) Is Nothing) Then
                Me.tableRPT_REPORTTABACCHI.InitVars
            End If
        End If
        Me.tableRPT_LISTARALRETOR = CType(MyBase.Tables("RPT_LISTARALRETOR"),RPT_LISTARALRETORDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_LISTARALRETOR) Is Nothing) Then
                Me.tableRPT_LISTARALRETOR.InitVars
            End If
        End If
        Me.tableRPT_MARGINI = CType(MyBase.Tables("RPT_MARGINI"),RPT_MARGINIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_MARGINI) Is Nothing) Then
                Me.tableRPT_MARGINI.InitVars
            End If
        End If
        Me.tableRPT_DISTRIBUZIONE = CType(MyBase.Tables("RPT_DISTRIBUZIONE"),RPT_DISTRIBUZIONEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_DISTRIBUZIONE) Is Nothing) Then
                Me.tableRPT_DISTRIBUZIONE.InitVars
            End If
        End If
        Me.tableRPT_AGG_TABACCHI = CType(MyBase.Tables("RPT_AGG_TABACCHI"),RPT_AGG_TABACCHIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_AGG_TABACCHI) Is Nothing) Then
                Me.tableRPT_AGG_TABACCHI.InitVars
            End If
        End If
        Me.tableRPT_RESI_FORNITI = CType(MyBase.Tables("RPT_RESI_FORNITI"),RPT_RESI_FORNITIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_RESI_FORNITI) Is Nothing) Then
                Me.tableRPT_RESI_FORNITI.InitVars
            End If
        End If
        Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA = CType(MyBase.Tables("STAMPA_PRENOTAZIONI_SPIAGGIA"),STAMPA_PRENOTAZIONI_SPIAGGIADataTable)
        If (initTable = true) Then
            If (Not (Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA) Is Nothing) Then
                Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.InitVars
            End If
        End If
        Me.tableRPT_DOC_EMESSI = CType(MyBase.Tables("RPT_DOC_EMESSI"),RPT_DOC_EMESSIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_DOC_EMESSI) Is Nothing) Then
                Me.tableRPT_DOC_EMESSI.InitVars
            End If
        End If
        Me.tableRPT_STAMPA_MAPPE = CType(MyBase.Tables("RPT_STAMPA_MAPPE"),RPT_STAMPA_MAPPEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_STAMPA_MAPPE) Is Nothing) Then
                Me.tableRPT_STAMPA_MAPPE.InitVars
            End If
        End If
        Me.tableRPT_PASSAGGI_OPERATORI = CType(MyBase.Tables("RPT_PASSAGGI_OPERATORI"),RPT_PASSAGGI_OPERATORIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_PASSAGGI_OPERATORI) Is Nothing) Then
                Me.tableRPT_PASSAGGI_OPERATORI.InitVars
            End If
        End If
        Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL = CType(MyBase.Tables("RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL"),RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL) Is Nothing) Then
                Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.InitVars
            End If
        End If
        Me.tableRPT_REPORTVALORIBOLLATI = CType(MyBase.Tables("RPT_REPORTVALORIBOLLATI"),RPT_REPORTVALORIBOLLATIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_REPORTVALORIBOLLATI) Is Nothing) Then
                Me.tableRPT_REPORTVALORIBOLLATI.InitVars
            End If
        End If
        Me.tableRPT_CONSUMO_COMPOSTI = CType(MyBase.Tables("RPT_CONSUMO_COMPOSTI"),RPT_CONSUMO_COMPOSTIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_CONSUMO_COMPOSTI) Is Nothing) Then
                Me.tableRPT_CONSUMO_COMPOSTI.InitVars
            End If
        End If
        Me.tableRPT_CLEAR_FIDELITY = CType(MyBase.Tables("RPT_CLEAR_FIDELITY"),RPT_CLEAR_FIDELITYDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_CLEAR_FIDELITY) Is Nothing) Then
                Me.tableRPT_CLEAR_FIDELITY.InitVars
            End If
        End If
        Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI = CType(MyBase.Tables("RPT_REPORTU88PATENTINO_FOR_ORDINI"),RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI) Is Nothing) Then
                Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.InitVars
            End If
        End If
        Me.tableRPT_ACQUISTI = CType(MyBase.Tables("RPT_ACQUISTI"),RPT_ACQUISTIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_ACQUISTI) Is Nothing) Then
                Me.tableRPT_ACQUISTI.InitVars
            End If
        End If
        Me.tableRPT_ASPORTO = CType(MyBase.Tables("RPT_ASPORTO"),RPT_ASPORTODataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_ASPORTO) Is Nothing) Then
                Me.tableRPT_ASPORTO.InitVars
            End If
        End If
        Me.tableRPT_NEW_DOCUMENTO = CType(MyBase.Tables("RPT_NEW_DOCUMENTO"),RPT_NEW_DOCUMENTODataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_NEW_DOCUMENTO) Is Nothing) Then
                Me.tableRPT_NEW_DOCUMENTO.InitVars
            End If
        End If
        Me.tableRPT_MULTIAZ_ORDINE = CType(MyBase.Tables("RPT_MULTIAZ_ORDINE"),RPT_MULTIAZ_ORDINEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_MULTIAZ_ORDINE) Is Nothing) Then
                Me.tableRPT_MULTIAZ_ORDINE.InitVars
            End If
        End If
        Me.tableRPT_NEW_ORDINI_REPORTTABACCHI = CType(MyBase.Tables("RPT_NEW_ORDINI_REPORTTABACCHI"),RPT_NEW_ORDINI_REPORTTABACCHIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_NEW_ORDINI_REPORTTABACCHI) Is Nothing) Then
                Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.InitVars
            End If
        End If
        Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX = CType(MyBase.Tables("RPT_NEW_ORDINI_REPORT_U88_DATA_FAX"),RPT_NEW_ORDINI_REPORT_U88_DATA_FAXDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX) Is Nothing) Then
                Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.InitVars
            End If
        End If
        Me.tableRPT_NEW_ORDINI_NOTE = CType(MyBase.Tables("RPT_NEW_ORDINI_NOTE"),RPT_NEW_ORDINI_NOTEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_NEW_ORDINI_NOTE) Is Nothing) Then
                Me.tableRPT_NEW_ORDINI_NOTE.InitVars
            End If
        End If
        Me.tableRPT_NEW_ORDINI_BUGS = CType(MyBase.Tables("RPT_NEW_ORDINI_BUGS"),RPT_NEW_ORDINI_BUGSDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_NEW_ORDINI_BUGS) Is Nothing) Then
                Me.tableRPT_NEW_ORDINI_BUGS.InitVars
            End If
        End If
        Me.tableRPT_NEW_ORDINI_EASY = CType(MyBase.Tables("RPT_NEW_ORDINI_EASY"),RPT_NEW_ORDINI_EASYDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_NEW_ORDINI_EASY) Is Nothing) Then
                Me.tableRPT_NEW_ORDINI_EASY.InitVars
            End If
        End If
        Me.tableRPT_QUADRATURA = CType(MyBase.Tables("RPT_QUADRATURA"),RPT_QUADRATURADataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_QUADRATURA) Is Nothing) Then
                Me.tableRPT_QUADRATURA.InitVars
            End If
        End If
        Me.tableRPT_CLEAR_FIDELITY1 = CType(MyBase.Tables("RPT_CLEAR_FIDELITY1"),RPT_CLEAR_FIDELITY1DataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_CLEAR_FIDELITY1) Is Nothing) Then
                Me.tableRPT_CLEAR_FIDELITY1.InitVars
            End If
        End If
        Me.tableRPT_GIACVENDITE = CType(MyBase.Tables("RPT_GIACVENDITE"),RPT_GIACVENDITEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_GIACVENDITE) Is Nothing) Then
                Me.tableRPT_GIACVENDITE.InitVars
            End If
        End If
        Me.tableRPT_BP = CType(MyBase.Tables("RPT_BP"),RPT_BPDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_BP) Is Nothing) Then
                Me.tableRPT_BP.InitVars
            End If
        End If
        Me.tableRPT_NEWORDINI = CType(MyBase.Tables("RPT_NEWORDINI"),RPT_NEWORDINIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_NEWORDINI) Is Nothing) Then
                Me.tableRPT_NEWORDINI.InitVars
            End If
        End If
        Me.tableRPT_VENDITEFASCIA = CType(MyBase.Tables("RPT_VENDITEFASCIA"),RPT_VENDITEFASCIADataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_VENDITEFASCIA) Is Nothing) Then
                Me.tableRPT_VENDITEFASCIA.InitVars
            End If
        End If
        Me.tableSELRILIA_VENDITE_SEMPLIFICATE = CType(MyBase.Tables("SELRILIA_VENDITE_SEMPLIFICATE"),SELRILIA_VENDITE_SEMPLIFICATEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSELRILIA_VENDITE_SEMPLIFICATE) Is Nothing) Then
                Me.tableSELRILIA_VENDITE_SEMPLIFICATE.InitVars
            End If
        End If
        Me.tableSELRILIA_ELENCO_IMPEGNI = CType(MyBase.Tables("SELRILIA_ELENCO_IMPEGNI"),SELRILIA_ELENCO_IMPEGNIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSELRILIA_ELENCO_IMPEGNI) Is Nothing) Then
                Me.tableSELRILIA_ELENCO_IMPEGNI.InitVars
            End If
        End If
        Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA = CType(MyBase.Tables("RPT_REPORT_MOVIMENTI_ANAGRAFICA"),RPT_REPORT_MOVIMENTI_ANAGRAFICADataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA) Is Nothing) Then
                Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.InitVars
            End If
        End If
        Me.tableRPT_GLORY = CType(MyBase.Tables("RPT_GLORY"),RPT_GLORYDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_GLORY) Is Nothing) Then
                Me.tableRPT_GLORY.InitVars
            End If
        End If
        Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW = CType(MyBase.Tables("RPT_CATEGORIE_SOLO_TOTALI_NEW"),RPT_CATEGORIE_SOLO_TOTALI_NEWDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW) Is Nothing) Then
                Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW.InitVars
            End If
        End If
        Me.tableRPT_CATEGORIE_SOLO_TOTALI = CType(MyBase.Tables("RPT_CATEGORIE_SOLO_TOTALI"),RPT_CATEGORIE_SOLO_TOTALIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_CATEGORIE_SOLO_TOTALI) Is Nothing) Then
                Me.tableRPT_CATEGORIE_SOLO_TOTALI.InitVars
            End If
        End If
        Me.tableRPT_NEW_ORDINI_REPORT = CType(MyBase.Tables("RPT_NEW_ORDINI_REPORT"),RPT_NEW_ORDINI_REPORTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_NEW_ORDINI_REPORT) Is Nothing) Then
                Me.tableRPT_NEW_ORDINI_REPORT.InitVars
            End If
        End If
        Me.tableRPT_DDT_EMESSI = CType(MyBase.Tables("RPT_DDT_EMESSI"),RPT_DDT_EMESSIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_DDT_EMESSI) Is Nothing) Then
                Me.tableRPT_DDT_EMESSI.InitVars
            End If
        End If
        Me.tableRPT_FT_EMESSE = CType(MyBase.Tables("RPT_FT_EMESSE"),RPT_FT_EMESSEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_FT_EMESSE) Is Nothing) Then
                Me.tableRPT_FT_EMESSE.InitVars
            End If
        End If
        Me.tableRPT_RV_EMESSE = CType(MyBase.Tables("RPT_RV_EMESSE"),RPT_RV_EMESSEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_RV_EMESSE) Is Nothing) Then
                Me.tableRPT_RV_EMESSE.InitVars
            End If
        End If
        Me.tableRPT_ATT_EMESSI = CType(MyBase.Tables("RPT_ATT_EMESSI"),RPT_ATT_EMESSIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_ATT_EMESSI) Is Nothing) Then
                Me.tableRPT_ATT_EMESSI.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "SETDATI"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/SETDATI.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableRPT_FATTURASEMPLIFICATA = New RPT_FATTURASEMPLIFICATADataTable()
        MyBase.Tables.Add(Me.tableRPT_FATTURASEMPLIFICATA)
        Me.tableRPT_FATTURADETTAGLIATA = New RPT_FATTURADETTAGLIATADataTable()
        MyBase.Tables.Add(Me.tableRPT_FATTURADETTAGLIATA)
        Me.tableRPT_RESI = New RPT_RESIDataTable()
        MyBase.Tables.Add(Me.tableRPT_RESI)
        Me.tableRPT_FATTUREEMESSE = New RPT_FATTUREEMESSEDataTable()
        MyBase.Tables.Add(Me.tableRPT_FATTUREEMESSE)
        Me.tableRPT_REPORTTABACCHI = New RPT_REPORTTABACCHIDataTable()
        MyBase.Tables.Add(Me.tableRPT_REPORTTABACCHI)
        Me.tableRPT_LISTARALRETOR = New RPT_LISTARALRETORDataTable()
        MyBase.Tables.Add(Me.tableRPT_LISTARALRETOR)
        Me.tableRPT_MARGINI = New RPT_MARGINIDataTable()
        MyBase.Tables.Add(Me.tableRPT_MARGINI)
        Me.tableRPT_DISTRIBUZIONE = New RPT_DISTRIBUZIONEDataTable()
        MyBase.Tables.Add(Me.tableRPT_DISTRIBUZIONE)
        Me.tableRPT_AGG_TABACCHI = New RPT_AGG_TABACCHIDataTable()
        MyBase.Tables.Add(Me.tableRPT_AGG_TABACCHI)
        Me.tableRPT_RESI_FORNITI = New RPT_RESI_FORNITIDataTable()
        MyBase.Tables.Add(Me.tableRPT_RESI_FORNITI)
        Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA = New STAMPA_PRENOTAZIONI_SPIAGGIADataTable()
        MyBase.Tables.Add(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA)
        Me.tableRPT_DOC_EMESSI = New RPT_DOC_EMESSIDataTable()
        MyBase.Tables.Add(Me.tableRPT_DOC_EMESSI)
        Me.tableRPT_STAMPA_MAPPE = New RPT_STAMPA_MAPPEDataTable()
        MyBase.Tables.Add(Me.tableRPT_STAMPA_MAPPE)
        Me.tableRPT_PASSAGGI_OPERATORI = New RPT_PASSAGGI_OPERATORIDataTable()
        MyBase.Tables.Add(Me.tableRPT_PASSAGGI_OPERATORI)
        Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL = New RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable()
        MyBase.Tables.Add(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL)
        Me.tableRPT_REPORTVALORIBOLLATI = New RPT_REPORTVALORIBOLLATIDataTable()
        MyBase.Tables.Add(Me.tableRPT_REPORTVALORIBOLLATI)
        Me.tableRPT_CONSUMO_COMPOSTI = New RPT_CONSUMO_COMPOSTIDataTable()
        MyBase.Tables.Add(Me.tableRPT_CONSUMO_COMPOSTI)
        Me.tableRPT_CLEAR_FIDELITY = New RPT_CLEAR_FIDELITYDataTable()
        MyBase.Tables.Add(Me.tableRPT_CLEAR_FIDELITY)
        Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI = New RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable()
        MyBase.Tables.Add(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI)
        Me.tableRPT_ACQUISTI = New RPT_ACQUISTIDataTable()
        MyBase.Tables.Add(Me.tableRPT_ACQUISTI)
        Me.tableRPT_ASPORTO = New RPT_ASPORTODataTable()
        MyBase.Tables.Add(Me.tableRPT_ASPORTO)
        Me.tableRPT_NEW_DOCUMENTO = New RPT_NEW_DOCUMENTODataTable()
        MyBase.Tables.Add(Me.tableRPT_NEW_DOCUMENTO)
        Me.tableRPT_MULTIAZ_ORDINE = New RPT_MULTIAZ_ORDINEDataTable()
        MyBase.Tables.Add(Me.tableRPT_MULTIAZ_ORDINE)
        Me.tableRPT_NEW_ORDINI_REPORTTABACCHI = New RPT_NEW_ORDINI_REPORTTABACCHIDataTable()
        MyBase.Tables.Add(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI)
        Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX = New RPT_NEW_ORDINI_REPORT_U88_DATA_FAXDataTable()
        MyBase.Tables.Add(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX)
        Me.tableRPT_NEW_ORDINI_NOTE = New RPT_NEW_ORDINI_NOTEDataTable()
        MyBase.Tables.Add(Me.tableRPT_NEW_ORDINI_NOTE)
        Me.tableRPT_NEW_ORDINI_BUGS = New RPT_NEW_ORDINI_BUGSDataTable()
        MyBase.Tables.Add(Me.tableRPT_NEW_ORDINI_BUGS)
        Me.tableRPT_NEW_ORDINI_EASY = New RPT_NEW_ORDINI_EASYDataTable()
        MyBase.Tables.Add(Me.tableRPT_NEW_ORDINI_EASY)
        Me.tableRPT_QUADRATURA = New RPT_QUADRATURADataTable()
        MyBase.Tables.Add(Me.tableRPT_QUADRATURA)
        Me.tableRPT_CLEAR_FIDELITY1 = New RPT_CLEAR_FIDELITY1DataTable()
        MyBase.Tables.Add(Me.tableRPT_CLEAR_FIDELITY1)
        Me.tableRPT_GIACVENDITE = New RPT_GIACVENDITEDataTable()
        MyBase.Tables.Add(Me.tableRPT_GIACVENDITE)
        Me.tableRPT_BP = New RPT_BPDataTable()
        MyBase.Tables.Add(Me.tableRPT_BP)
        Me.tableRPT_NEWORDINI = New RPT_NEWORDINIDataTable()
        MyBase.Tables.Add(Me.tableRPT_NEWORDINI)
        Me.tableRPT_VENDITEFASCIA = New RPT_VENDITEFASCIADataTable()
        MyBase.Tables.Add(Me.tableRPT_VENDITEFASCIA)
        Me.tableSELRILIA_VENDITE_SEMPLIFICATE = New SELRILIA_VENDITE_SEMPLIFICATEDataTable()
        MyBase.Tables.Add(Me.tableSELRILIA_VENDITE_SEMPLIFICATE)
        Me.tableSELRILIA_ELENCO_IMPEGNI = New SELRILIA_ELENCO_IMPEGNIDataTable()
        MyBase.Tables.Add(Me.tableSELRILIA_ELENCO_IMPEGNI)
        Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA = New RPT_REPORT_MOVIMENTI_ANAGRAFICADataTable()
        MyBase.Tables.Add(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA)
        Me.tableRPT_GLORY = New RPT_GLORYDataTable()
        MyBase.Tables.Add(Me.tableRPT_GLORY)
        Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW = New RPT_CATEGORIE_SOLO_TOTALI_NEWDataTable()
        MyBase.Tables.Add(Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW)
        Me.tableRPT_CATEGORIE_SOLO_TOTALI = New RPT_CATEGORIE_SOLO_TOTALIDataTable()
        MyBase.Tables.Add(Me.tableRPT_CATEGORIE_SOLO_TOTALI)
        Me.tableRPT_NEW_ORDINI_REPORT = New RPT_NEW_ORDINI_REPORTDataTable()
        MyBase.Tables.Add(Me.tableRPT_NEW_ORDINI_REPORT)
        Me.tableRPT_DDT_EMESSI = New RPT_DDT_EMESSIDataTable()
        MyBase.Tables.Add(Me.tableRPT_DDT_EMESSI)
        Me.tableRPT_FT_EMESSE = New RPT_FT_EMESSEDataTable()
        MyBase.Tables.Add(Me.tableRPT_FT_EMESSE)
        Me.tableRPT_RV_EMESSE = New RPT_RV_EMESSEDataTable()
        MyBase.Tables.Add(Me.tableRPT_RV_EMESSE)
        Me.tableRPT_ATT_EMESSI = New RPT_ATT_EMESSIDataTable()
        MyBase.Tables.Add(Me.tableRPT_ATT_EMESSI)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_FATTURASEMPLIFICATA() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_FATTURADETTAGLIATA() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_RESI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_FATTUREEMESSE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_REPORTTABACCHI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_LISTARALRETOR() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_MARGINI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_DISTRIBUZIONE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_AGG_TABACCHI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_RESI_FORNITI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSTAMPA_PRENOTAZIONI_SPIAGGIA() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_DOC_EMESSI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_STAMPA_MAPPE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_PASSAGGI_OPERATORI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_REPORTVALORIBOLLATI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_CONSUMO_COMPOSTI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_CLEAR_FIDELITY() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_REPORTU88PATENTINO_FOR_ORDINI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_ACQUISTI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_ASPORTO() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_NEW_DOCUMENTO() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_MULTIAZ_ORDINE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_NEW_ORDINI_REPORTTABACCHI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_NEW_ORDINI_REPORT_U88_DATA_FAX() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_NEW_ORDINI_NOTE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_NEW_ORDINI_BUGS() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_NEW_ORDINI_EASY() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_QUADRATURA() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_CLEAR_FIDELITY1() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_GIACVENDITE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_BP() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_NEWORDINI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_VENDITEFASCIA() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSELRILIA_VENDITE_SEMPLIFICATE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSELRILIA_ELENCO_IMPEGNI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_REPORT_MOVIMENTI_ANAGRAFICA() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_GLORY() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_CATEGORIE_SOLO_TOTALI_NEW() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_CATEGORIE_SOLO_TOTALI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_NEW_ORDINI_REPORT() As Boolean
        Return false
    End Function
    
End Class
