' Builds a DatiFatturaType document with a header and a DTE section from daily VAT summaries,
' serializes it to an XML string and writes that string to a UTF-8 file. The caller first sets the
' seller, the document type and the per-day tables through the write-only properties. It then
' calls GeneraNomeFile, which fetches the send counter from a stored procedure and builds the file
' name. GeneraIntestazione and GeneraDTE then fill the shared root object, and generaDocXml and
' generaFileXml produce the output. The counter and the file name pass between steps only through
' private fields, so this call order matters. Public steps return False on failure: known
' validation problems set errGestito, while unexpected exceptions are traced through
' GestioneErrori and leave errGestito untouched.
Imports System
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Text
Imports System.Text.RegularExpressions
Public Class eCorrispettivo
    Implements IDisposable
    Private _serializer As XmlSerializer = Nothing
    ''' <summary>
    ''' Root object that every step writes into: GeneraIntestazione sets its header, GeneraDTE
    ''' replaces its Item, and generaDocXml serializes whatever it holds at that moment.
    ''' </summary>
    Private _eCorrBELNEZA As AdECorr.DatiFatturaType = Nothing
    Private _nameSpace As XmlSerializerNamespaces = Nothing
    Private _nomeFile As String = String.Empty
    Private _tipoDocumento As AdECorr.TipoDocumentoType
    ''' <summary>
    ''' Per-day input: each key is a day and each value is a table of VAT summary rows with
    ''' ImponibileImporto, Imposta and Aliquota columns, plus Natura for zero rates. The sorted keys
    ''' make the bodies come out in ascending date order.
    ''' </summary>
    Private _listaCorrispettivi As Collections.Generic.SortedDictionary(Of Date, DataTable)
    ''' <summary>
    ''' Send counter set by GeneraNomeFile and read by GeneraIntestazione, so the file name and the
    ''' header carry the same value.
    ''' </summary>
    Private _Progressivo As String = String.Empty
    Private _Cedente As New Esercente
    Public WriteOnly Property _Cedente_() As Esercente
        Set(ByVal Value As Esercente)
            Try
                _Cedente = Value
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property
    Public WriteOnly Property _tipoDocumento_() As AdECorr.TipoDocumentoType
        Set(ByVal Value As AdECorr.TipoDocumentoType)
            Try
                _tipoDocumento = Value
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property
    Public WriteOnly Property _listaCorrispettivi_() As System.Collections.Generic.SortedDictionary(Of Date, DataTable)
        Set(ByVal value As System.Collections.Generic.SortedDictionary(Of Date, DataTable))
            Try
                _listaCorrispettivi = value
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property
    Private _NameSpace_Ade As String = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0"
    ''' <summary>
    ''' The namespace map is built in the constructor from the default field values, so a value set
    ''' through this property or the prefix property after construction does not reach _nameSpace.
    ''' </summary>
    Public WriteOnly Property _NameSpace_Ade_() As String
        Set(ByVal value As String)
            _NameSpace_Ade = value.Trim
        End Set
    End Property
    Private _NameSpace_Ade_Prefisso As String = "ns2"
    Public WriteOnly Property _NameSpace_Ade_Prefisso_() As String
        Set(ByVal value As String)
            _NameSpace_Ade_Prefisso = value.Trim
        End Set
    End Property
    Public Sub New()
        Try
            _serializer = New XmlSerializer(GetType(AdECorr.DatiFatturaType))
            _eCorrBELNEZA = New AdECorr.DatiFatturaType
            _nameSpace = New XmlSerializerNamespaces
            ' Registers the prefix and namespace values held at construction time; later changes
            ' to the two fields are not picked up.
            _nameSpace.Add(_NameSpace_Ade_Prefisso, _NameSpace_Ade)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Function GeneraIntestazione(ByRef errGestito As String) As Boolean
        Try
            _eCorrBELNEZA.DatiFatturaHeader = New AdECorr.DatiFatturaHeaderType
            With _eCorrBELNEZA.DatiFatturaHeader
                ' Checks the counter left by GeneraNomeFile against the String10Type pattern from
                ' the shared regex dictionary before it goes into the header.
                If Not IsValid(_Progressivo, _VG_ADE_dictOfRegex.Item("String10Type")) Then
                    errGestito = "Errore nella generazione del progressivo Invio"
                    Return False
                End If
                .ProgressivoInvio = _Progressivo
            End With
            Return True
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try
    End Function
    Public Function GeneraDTE(ByRef errGestito As String) As Boolean
        Dim cessionario As AdECorr.CessionarioCommittenteDTEType
        Try
            ' The Item is replaced before any check, so on a False return it holds a partly filled
            ' DTE section that generaDocXml would still serialize.
            _eCorrBELNEZA.Item = New AdECorr.DTEType
            With CType(_eCorrBELNEZA.Item, AdECorr.DTEType)
                .CedentePrestatoreDTE = New AdECorr.CedentePrestatoreDTEType
                .CedentePrestatoreDTE.IdentificativiFiscali = New AdECorr.IdentificativiFiscaliITType
                .CedentePrestatoreDTE.IdentificativiFiscali.IdFiscaleIVA = New AdECorr.IdFiscaleITType
                .CedentePrestatoreDTE.IdentificativiFiscali.IdFiscaleIVA.IdCodice = _Cedente._DA_codice
                ' The seller code must be 1 to 11 characters long; a Nothing code makes Length
                ' throw, which lands in the catch and returns False without a message.
                If .CedentePrestatoreDTE.IdentificativiFiscali.IdFiscaleIVA.IdCodice.Length < 1 OrElse .CedentePrestatoreDTE.IdentificativiFiscali.IdFiscaleIVA.IdCodice.Length > 11 Then
                    errGestito = "Struttura campo IdCodice non valido"
                    Return False
                End If
                .CedentePrestatoreDTE.IdentificativiFiscali.IdFiscaleIVA.IdPaese = AdECorr.NazioneITType.IT
                .CessionarioCommittenteDTE = New Collections.Generic.List(Of AdECorr.CessionarioCommittenteDTEType)
                ' Exactly one buyer entry, with the fixed identifiers XX and COR10, carries all
                ' the day bodies.
                cessionario = New AdECorr.CessionarioCommittenteDTEType
                With cessionario
                    .IdentificativiFiscali = New AdECorr.IdentificativiFiscaliNoIVAType
                    .IdentificativiFiscali.IdFiscaleIVA = New AdECorr.IdFiscaleType
                    .IdentificativiFiscali.IdFiscaleIVA.IdPaese = "XX"
                    .IdentificativiFiscali.IdFiscaleIVA.IdCodice = "COR10"
                End With
                .CedentePrestatoreDTE.IdentificativiFiscali.CodiceFiscale = _Cedente._DA_cFiscale
                If Not IsValid(.CedentePrestatoreDTE.IdentificativiFiscali.CodiceFiscale, _VG_ADE_dictOfRegex.Item("CodiceFiscaleType")) Then
                    errGestito = "Struttura campo CodiceFiscale non valido"
                    Return False
                End If
                cessionario.DatiFatturaBodyDTE = listOfDatiFatturaBODY(errGestito)
                ' An errGestito that is already non-empty on entry also counts as failure, and an
                ' empty input dictionary yields zero bodies, so both cases return False.
                If Not errGestito = "" OrElse cessionario.DatiFatturaBodyDTE.Count = 0 Then
                    Return False
                End If
                .CessionarioCommittenteDTE.Add(cessionario)
            End With
            Return True
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Builds one body per day. Any failure returns an empty list, either with errGestito set for a
    ''' missing general block or an empty summary, or with the exception traced and no message.
    ''' </summary>
    Private Function listOfDatiFatturaBODY(ByRef errGestito As String) As Collections.Generic.List(Of AdECorr.DatiFatturaBodyDTEType)
        Dim lista As New Collections.Generic.List(Of AdECorr.DatiFatturaBodyDTEType)
        Try
            Dim DatiGenerali As AdECorr.DatiGeneraliDTEType
            Dim DatiRiepiloghi As Collections.Generic.List(Of AdECorr.DatiRiepilogoType)
            For Each kvGiorno As KeyValuePair(Of Date, DataTable) In _listaCorrispettivi
                Dim fatturaBuild As New AdECorr.DatiFatturaBodyDTEType
                With fatturaBuild
                    DatiGenerali = Me.DatiGenerali(kvGiorno.Key)
                    If IsNothing(DatiGenerali) Then
                        errGestito = "Errore nella generazione dei dati Generali"
                        lista.Clear()
                        ' Exit Try jumps straight to the Return, so bodies already built for
                        ' earlier days are discarded along with the clear.
                        Exit Try
                    Else
                        .DatiGenerali = DatiGenerali
                    End If
                    DatiRiepiloghi = listOfDatiRiepilogo(kvGiorno.Value)
                    If DatiRiepiloghi.Count = 0 Then
                        errGestito = "Errore nella generazione dei dati di riepilogo"
                        lista.Clear()
                        Exit Try
                    Else
                        .DatiRiepilogo = listOfDatiRiepilogo(kvGiorno.Value)
                    End If
                End With
                lista.Add(fatturaBuild)
            Next
        Catch ex As Exception
            If lista.Count > 0 Then
                lista.Clear()
            End If
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
        Return lista
    End Function
    ''' <summary>
    ''' Returns Nothing instead of throwing on any error, which the caller turns into its own
    ''' message.
    ''' </summary>
    Private Function DatiGenerali(ByVal giorno As Date) As AdECorr.DatiGeneraliDTEType
        Dim ris As AdECorr.DatiGeneraliDTEType = Nothing
        Try
            ris = New AdECorr.DatiGeneraliDTEType
            With ris
                .TipoDocumento = _tipoDocumento
                ' Year-month-day joined by hyphens, each part zero-padded, so month 3 becomes 03
                ' and day 5 becomes 05.
                .Data = giorno.Year.ToString.PadLeft(4, "0"c) & "-" & giorno.Month.ToString.PadLeft(2, "0"c) & "-" & giorno.Day.ToString.PadLeft(2, "0"c)
                ' Every day's body gets number 1.
                .Numero = "1"
                If Not IsValid(.Numero, _VG_ADE_dictOfRegex.Item("String20Type")) Then
                    Throw New Exception("Struttura campo Numero non valido")
                End If
            End With
        Catch ex As Exception
            ris = Nothing
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
        Return ris
    End Function
    ''' <summary>
    ''' Turns each row into one summary entry. Any exception, whether from a bad amount, rate or
    ''' nature, empties the whole list, and an empty table also yields an empty list; the caller
    ''' reports both as a summary error.
    ''' </summary>
    Private Function listOfDatiRiepilogo(ByVal dt As DataTable) As Collections.Generic.List(Of AdECorr.DatiRiepilogoType)
        Dim lista As New Collections.Generic.List(Of AdECorr.DatiRiepilogoType)
        Try
            Dim datiRiepilogoBuild As AdECorr.DatiRiepilogoType
            For Each riga As DataRow In dt.Rows
                datiRiepilogoBuild = New AdECorr.DatiRiepilogoType
                With datiRiepilogoBuild
                    ' Amounts must already be in two-decimal dot form within 15 characters; with
                    ' no formatter the validated text is kept unchanged, so 123.45 passes while
                    ' 123.4 is rejected because its dot is not third from the end.
                    .ImponibileImporto = DecimalValidator(riga("ImponibileImporto").trim, "."c, 2, 15, "")
                    .DatiIVA = New AdECorr.DatiIVAType
                    .DatiIVA.ImpostaSpecified = True
                    .DatiIVA.Imposta = DecimalValidator(riga("Imposta").trim, "."c, 2, 15, "")
                    .DatiIVA.AliquotaSpecified = True
                    If Not IsValid(riga("Aliquota"), _VG_ADE_dictOfRegex.Item("RateType")) Then
                        Throw New Exception("Struttura campo ALIQUOTA non valido")
                    End If
                    .DatiIVA.Aliquota = riga("Aliquota")
                    ' Natura is read only when the rate text trims to 0.00; every other rate
                    ' leaves NaturaSpecified unset.
                    If .DatiIVA.Aliquota.Trim = "0.00" Then
                        .NaturaSpecified = True
                        Try
                            ' Enum.Parse matches the cell text to a NaturaType member name,
                            ' case-sensitively; any mismatch is rethrown with a message about the
                            ' zero rate.
                            .Natura = [Enum].Parse(GetType(AdECorr.NaturaType), riga("Natura").trim)
                        Catch ex As Exception
                            Throw New Exception("Errore nel recupero della natura a fronte di aliquota IVA con valore 0.")
                        End Try
                    End If
                End With
                lista.Add(datiRiepilogoBuild)
            Next
        Catch ex As Exception
            If lista.Count > 0 Then
                lista.Clear()
            End If
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
        Return lista
    End Function
    ''' <summary>
    ''' Serializes the current root object, header and DTE included, into docXml by writing to a
    ''' memory stream and reading it back after rewinding.
    ''' </summary>
    Public Function generaDocXml(ByRef docXml As String) As Boolean
        Try
            Using ms As New MemoryStream
                Dim xws = New XmlWriterSettings
                With xws
                    .OmitXmlDeclaration = False
                    .indent = True
                    .ConformanceLevel = ConformanceLevel.Document
                    .CloseOutput = True
                End With
                Using writer As XmlWriter = XmlWriter.Create(ms, xws)
                    ' Writes the XML declaration with standalone set to yes before the serializer
                    ' adds the root element.
                    writer.WriteStartDocument(True)
                    'serializzo in uno stream
                    _serializer.Serialize(writer, _eCorrBELNEZA, _nameSpace)
                    ms.Position = 0
                    'in lettura
                    Using read As StreamReader = New StreamReader(ms, Encoding.UTF8, True, 1024, True) 'lascia aperto lo stream: lo chiude il writer
                        docXml = read.ReadToEnd
                    End Using
                End Using
            End Using
            Return True
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try
    End Function
    Public Function generaFileXml(ByVal docXml As String, ByVal pathXML As String) As Boolean
        Try
            Dim utf8SenzaBom As UTF8Encoding = New UTF8Encoding(False) 'senza BOM
            ' pathXML is joined to the file name with no separator in between, so it must already
            ' end with one; an existing file is overwritten. _nomeFile comes from GeneraNomeFile.
            Using sw As New StreamWriter(pathXML & _nomeFile, False, utf8SenzaBom)
                sw.Write(docXml)
            End Using
            Return True
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try
    End Function
    Public Function GeneraNomeFile(ByRef errGestito As String) As Boolean
        Try
            ' On an empty counter, Exit Try skips Return True, so the function falls through to
            ' its default False with errGestito set.
            _Progressivo = Progressivo()
            If _Progressivo = String.Empty Then
                errGestito = "Errore nella generazione del Progressivo"
                Exit Try
            End If
            ' For example, nation IT, code 01234567890 and counter 00042 give
            ' IT01234567890_DF_00042.xml.
            _nomeFile = _Cedente._DA_nazione & _Cedente._DA_codice & "_DF_" & _Progressivo & ".xml"
            Return True
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads the next counter from the stored procedure's output parameter and left-pads it with
    ''' zeros to five characters, so 42 becomes 00042; longer values are kept whole. Any error
    ''' yields an empty string.
    ''' </summary>
    Private Function Progressivo() As String
        Dim ris As String = String.Empty
        Try
            Using cn As New SqlClient.SqlConnection(Retail.GestioneDB.CNS)
                cn.Open()
                Dim vp(0) As SqlClient.SqlParameter
                vp(0) = Retail.GestioneDB.GetPar_OUT("@PROGINVIO", String.Empty, SqlDbType.NVarChar, 100)
                Retail.GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_ADE_CORR_AUTOINCID_PROG_INVIO", vp)
                ris = CType(vp(0).Value, String).PadLeft(5, "0"c)
            End Using
        Catch ex As Exception
            ris = String.Empty
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
        Return ris
    End Function
    ''' <summary>
    ''' Checks the shape of a decimal string and returns it, possibly reformatted; every failed
    ''' check throws, and the catch rethrows to the caller.
    ''' </summary>
    Private Function DecimalValidator(ByVal input As String, delimiter As Char, decimals As Integer, Lun As Byte, Optional formatter As String = "") As String
        Dim ris, valoreFormattato As String
        Try
            If input.Length > Lun Then
                Throw New Exception("Valore troppo grande per il valore decimal: " & input)
            End If
            ' Below four characters even the shortest two-decimal form, such as 0.00, cannot fit.
            If input.Length < 4 Then
                Throw New Exception("Errore nella struttura del valore decimal: " & input)
            End If
            If UBound(Split(input, Space(1))) > 0 Then
                Throw New Exception("Errore nella struttura del valore decimal: " & input)
            End If
            ' Exactly one delimiter is allowed.
            If UBound(Split(input, delimiter)) <> 1 Then
                Throw New Exception("Errore nella struttura del valore decimal: " & input)
            End If
            Select Case decimals
                Case 2
                    ' The delimiter must sit third from the end, leaving exactly two digits after
                    ' it; for 8 decimals it must sit ninth from the end. Any other decimals value,
                    ' including -8, skips this position check.
                    If input.Substring(input.Length - 3, 1) <> delimiter Then Throw New Exception("Errore nella struttura del valore decimal: " & input)
                Case 8
                    If input.Substring(input.Length - 9, 1) <> delimiter Then Throw New Exception("Errore nella struttura del valore decimal: " & input)
            End Select
            valoreFormattato = String.Empty
            ' Only the #.00 formatter rewrites the text; any other formatter, including the empty
            ' default, leaves it as given.
            Select Case formatter
                Case "#.00"
                    valoreFormattato = RimuoviZeriNonSignificativi(input, 2, "."c)
                Case Else
                    valoreFormattato = input
            End Select
            ' The final pattern depends on decimals: 2, -8 and 8 each use their own pattern from
            ' the shared dictionary, and any other value is returned with no pattern check.
            Select Case decimals
                Case 2
                    If Not IsValid(valoreFormattato, _VG_ADE_dictOfRegex.Item("Amount2DecimalType")) Then
                        Throw New Exception("Errore nella formattazione del valore decimal: " & input)
                    End If
                Case -8
                    If Not IsValid(valoreFormattato, _VG_ADE_dictOfRegex.Item("Amount8DecimalType")) Then
                        Throw New Exception("Errore nella formattazione del valore decimal: " & input)
                    End If
                Case 8
                    If Not IsValid(valoreFormattato, _VG_ADE_dictOfRegex.Item("QuantitaType")) Then
                        Throw New Exception("Errore nella formattazione del valore decimal: " & input)
                    End If
            End Select
            ris = valoreFormattato
        Catch ex As Exception
            Throw ex
        End Try
        Return ris
    End Function
    ''' <summary>
    ''' Strips trailing zeros after the separator and drops the separator if nothing is left after
    ''' it. It then pads back to numeroZeri decimals and never cuts extra digits.
    ''' </summary>
    Private Function RimuoviZeriNonSignificativi(ByVal stringaNumero As String, ByVal numeroZeri As Byte, Optional ByVal separatore As Char = "."c) As String
        Dim ris As String = stringaNumero
        Try
            If stringaNumero.Trim.Length = 0 Then Exit Try
            ' The loop runs only when a separator is present, so the trailing zeros of a whole
            ' number such as 100 are kept.
            While ris.Contains(separatore)
                If ris.Length <= 1 Then Exit While
                Select Case Mid(ris, Len(ris), 1)
                    Case separatore
                        ris = Mid(ris, 1, Len(ris) - 1)
                        Exit While
                    Case "0"
                        ris = Mid(ris, 1, Len(ris) - 1)
                    Case Else
                        Exit While
                End Select
            End While
            If numeroZeri > 0 Then
                If Not ris.Contains(separatore) Then ris &= separatore
                ' Pads to numeroZeri decimals: 12.500 strips to 12.5, then nZ = 2 - (4 - 3) = 1
                ' gives 12.50. 7.000 strips to 7 and becomes 7.00. 3.14159 gives nZ = -3 and stays
                ' as it is.
                Dim nZ As Integer = numeroZeri - (ris.Length - (ris.IndexOf(separatore) + 1))
                If nZ > 0 Then ris &= New String("0"c, nZ)
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return ris
    End Function
    ''' <summary>
    ''' Regex.IsMatch finds the pattern anywhere in the value unless the pattern itself is anchored;
    ''' value is never changed despite being passed ByRef.
    ''' </summary>
    Private Function IsValid(ByRef value As String, ByVal pattern As String) As Boolean
        Try
            Return Regex.IsMatch(value, pattern)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#Region "IDisposable Support"
    Private disposedValue As Boolean ' Per rilevare chiamate ridondanti

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' No resources are held, so Dispose only records that it has run.
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' Questo codice è aggiunto da Visual Basic per implementare in modo corretto il modello Disposable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Non modificare questo codice. Inserisci il codice di pulitura in Dispose(disposing As Boolean).
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
