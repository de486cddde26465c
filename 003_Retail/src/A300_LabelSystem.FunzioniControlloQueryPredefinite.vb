' Holds control-event handlers and helper routines for a Windows Forms screen that works with
' printers, fonts, paper sizes and a preview picture. Three NumericUpDown handlers copy their
' values into the _tegolaSV, _tegolaNC and _tegolaNR fields and redraw _pictPreview only while
' _ckbTegolaAttiva is checked; only the SV change also runs calcoloAutomaticoNumeroTegole. Helpers
' check installed printers and font families by exact name, convert between millimetres or
' centimetres and the hundredths of an inch that System.Drawing paper sizes use, and turn string
' or PaperSize arrays into one-table DataTables. The array helpers grow and shrink arrays passed
' ByRef and treat Nothing as the empty array, so removing the last element yields Nothing rather
' than a zero-length array. CaricaMatriceQueryPredefinite fills slots 0 to 4 of
' _matriceQueryPredefinite, which must already hold at least five elements, with four SQL texts
' and one stored procedure name.
Partial Public Class A300_LabelSystem
    Inherits System.Windows.Forms.Form

#Region "Variabili"


#End Region

#Region "Eventi Forms"


    ''' <summary>
    ''' Runs on every change of the control, including changes made from code; any exception is
    ''' reported through Msg.Err instead of reaching the form.
    ''' </summary>
    Private Sub _nupTegolaSV_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _nupTegolaSV.ValueChanged
        Try

            ' Convert.ToInt32 rounds the Decimal value half to even, so a value of 2.5 would be
            ' stored as 2 and 3.5 as 4.
            _tegolaSV = Convert.ToInt32(_nupTegolaSV.Value)
            ' The field is assigned before calcoloAutomaticoNumeroTegole is called, so that
            ' routine sees the new value; the NC and NR handlers below do not call it.
            calcoloAutomaticoNumeroTegole()
            ' Refresh forces an immediate repaint of the preview; when the check box is cleared
            ' the field still changes but the preview is left as drawn.
            If _ckbTegolaAttiva.Checked Then _pictPreview.Refresh()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub
    Private Sub _nupTegolaNC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _nupTegolaNC.ValueChanged

        Try

            ' Same pattern as the SV handler but without the automatic recalculation: only the
            ' stored field and, when enabled, the preview change.
            _tegolaNC = Convert.ToInt32(_nupTegolaNC.Value)
            If _ckbTegolaAttiva.Checked Then _pictPreview.Refresh()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub
    Private Sub _nupTegolaNR_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _nupTegolaNR.ValueChanged

        Try

            ' Mirrors the NC handler for _tegolaNR, with the same half-to-even rounding from
            ' Convert.ToInt32.
            _tegolaNR = Convert.ToInt32(_nupTegolaNR.Value)
            If _ckbTegolaAttiva.Checked Then _pictPreview.Refresh()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub
#End Region

#Region "Sub e funzioni di controllo"

    ''' <summary>
    ''' Returns True when an installed printer's name equals the argument exactly, using
    ''' case-sensitive String equality; the loop stops at the first match. Any exception while
    ''' enumerating yields False, so a failure looks the same as an absent printer.
    ''' </summary>
    Private Function verificaPresenzaStampante(ByVal stampanteDaCercare As String) As Boolean
        Dim resp As Boolean = False

        Try

            ' The index runs from 0 to Count - 1, so an empty printer list skips the loop and
            ' False is returned.
            For conta As Integer = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(conta).ToString = stampanteDaCercare Then
                    resp = True
                    Exit For
                End If
            Next

        Catch ex As Exception
            resp = False
        End Try

        Return resp
    End Function
    ''' <summary>
    ''' Returns True when any installed font family's Name equals the argument exactly and
    ''' case-sensitively. Unlike the printer check it keeps scanning after a match, which does not
    ''' change the result; an exception during enumeration returns False.
    ''' </summary>
    Private Function verificaPresenzaFonts(ByVal fontDaCercare As String) As Boolean
        Dim Result As Boolean = False

        Try

            Dim families = System.Drawing.FontFamily.Families
            For Each fontFam As System.Drawing.FontFamily In families
                If fontFam.Name = fontDaCercare Then Result = True
            Next

        Catch ex As Exception
            Result = False
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' Normalises a text value to two decimals: "" becomes "0.00", "3.456" becomes "3.46", and text
    ''' that IsNumeric rejects, such as "abc", comes back unchanged. Because the VB = operator
    ''' treats Nothing as equal to "", a Nothing argument also gives "0.00".
    ''' </summary>
    Private Function formattaStringaNumero(ByVal stringaDaFormattare As String) As String
        Dim result As String

        Try
            If stringaDaFormattare = "" Then stringaDaFormattare = "0"

            result = stringaDaFormattare

            If IsNumeric(stringaDaFormattare) Then
                ' Math.Round on a Decimal rounds half to even, so "2.345" gives "2.34" and "2.355"
                ' gives "2.36". Format writes the decimal separator of the current culture. If
                ' Decimal.Parse rejects a string that IsNumeric accepted, the Catch returns
                ' "0.00".
                result = Format(Math.Round(Decimal.Parse(stringaDaFormattare), 2), "0.00")
            End If

        Catch ex As Exception
            result = Format(0, "0.00")
        End Try

        Return result
    End Function
    ''' <summary>
    ''' Converts millimetres to hundredths of an inch; one hundredth is 0.254 mm, so 25.4 mm gives
    ''' 100 and 10 mm gives 39.37, rounded to 39. Math.Round on the Double rounds half to even, and
    ''' any error returns 0.
    ''' </summary>
    Private Function MMtoCP(ByVal millimetri As Decimal) As Decimal
        MMtoCP = 0

        Try
            MMtoCP = Math.Round(Convert.ToDouble(millimetri) / 0.254, 0)
        Catch ex As Exception
            MMtoCP = 0
        End Try

    End Function
    ''' <summary>
    ''' Converts centimetres to hundredths of an inch by first scaling to hundredths of a
    ''' centimetre: 2.54 cm gives 254 / 2.54 = 100, and 21 cm gives 826.77, rounded to 827. The
    ''' result is whole; an error such as a Decimal overflow in centimetri * 100 returns 0.
    ''' </summary>
    Private Function CMtoCP(ByVal centimetri As Decimal) As Decimal
        CMtoCP = 0

        Try
            CMtoCP = Math.Round(Convert.ToDouble(centimetri * 100) / 2.54, 0)
        Catch ex As Exception
            CMtoCP = 0
        End Try

    End Function
    ''' <summary>
    ''' Inverse of CMtoCP but kept to two decimals: 827 hundredths of an inch gives 827 * 2.54 / 100
    ''' = 21.0058, returned as 21.01 cm. PaperSizeCollectionToDT uses this for its Width and Height
    ''' text.
    ''' </summary>
    Private Function CPtoCM(ByVal centesimiPollice As Decimal) As Decimal
        CPtoCM = 0

        Try
            CPtoCM = Math.Round(Convert.ToDouble(centesimiPollice) * 2.54 / 100, 2)
        Catch ex As Exception
            CPtoCM = 0
        End Try

    End Function
    ''' <summary>
    ''' Converts hundredths of an inch to whole millimetres, so precision is lost: 100 gives 25.4,
    ''' returned as 25. A round trip through MMtoCP need not return the start value, since 25 mm
    ''' converts back to 98, not 100.
    ''' </summary>
    Private Function CPtoMM(ByVal centesimiPollice As Decimal) As Decimal
        CPtoMM = 0

        Try
            CPtoMM = Math.Round(Convert.ToDouble(centesimiPollice) * 0.254, 0)
        Catch ex As Exception
            CPtoMM = 0
        End Try

    End Function
    ''' <summary>
    ''' Appends one empty slot at the end of the ByRef array for the caller to fill; ReDim Preserve
    ''' copies the existing elements into a new array and replaces the caller's reference. A Nothing
    ''' array becomes one element and a three-element array becomes four, so the new slot is always
    ''' at UBound of the result.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        Dim UB As Integer

        Try
            UB = 0
            If Not IsNothing(matriceStringhe) Then UB = UBound(matriceStringhe) + 1
            ReDim Preserve matriceStringhe(UB)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Removes the element at indiceElemento by shifting later elements down one place and
    ''' shrinking the array by one: {"a","b","c"} with index 1 becomes {"a","c"}. An index below 0
    ''' or above UBound, or a Nothing array, leaves the argument untouched without error.
    ''' </summary>
    Private Sub rimuoviElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal indiceElemento As Integer)
        Try
            ' AndAlso keeps UBound from running on a Nothing array; the inner And evaluates both
            ' bound checks, which are plain comparisons.
            If Not IsNothing(matriceStringhe) AndAlso (indiceElemento > -1 And indiceElemento <= UBound(matriceStringhe)) Then

                If UBound(matriceStringhe) > 0 Then

                    ' The loop runs from the removed index to the second-to-last slot, so removing
                    ' the last element copies nothing and only shrinks the array.
                    For conta As Integer = indiceElemento To UBound(matriceStringhe) - 1
                        matriceStringhe(conta) = matriceStringhe(conta + 1)
                    Next

                    ReDim Preserve matriceStringhe(UBound(matriceStringhe) - 1)
                Else
                    ' Removing the only element sets the reference to Nothing instead of a
                    ' zero-length array, which matches the add and search helpers that treat
                    ' Nothing as empty.
                    matriceStringhe = Nothing
                End If

            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Returns the index of the first element equal to elementoDaCercare, or -1 when none matches
    ''' or the array is Nothing. With the VB = operator a Nothing element equals "", so searching
    ''' for "" also finds an unfilled slot added by aggiungiElementoMatriceStringhe. The ByRef
    ''' parameter is only read here.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer
        Dim risultato As Integer = -1

        Try
            If Not IsNothing(matriceStringhe) Then
                For conta As Integer = 0 To UBound(matriceStringhe)
                    If matriceStringhe(conta) = elementoDaCercare Then
                        risultato = conta
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            Throw ex
        End Try

        Return risultato
    End Function

    ''' <summary>
    ''' Same growth rule as aggiungiElementoMatriceStringhe for casellaDinamica arrays: Nothing
    ''' becomes one element, otherwise one slot holding the default value of casellaDinamica is
    ''' added at the end.
    ''' </summary>
    Private Sub aggiungiElementoMatriceCaselle(ByRef matriceCaselle() As casellaDinamica)
        Dim UB As Integer

        Try
            UB = 0
            If Not IsNothing(matriceCaselle) Then UB = UBound(matriceCaselle) + 1
            ReDim Preserve matriceCaselle(UB)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Same shift-and-shrink removal as rimuoviElementoMatriceStringhe for casellaDinamica arrays;
    ''' out-of-range indices are ignored, and removing the sole element leaves the caller's variable
    ''' set to Nothing.
    ''' </summary>
    Private Sub rimuoviElementoMatriceCaselle(ByRef matriceCaselle() As casellaDinamica, ByVal indiceElemento As Integer)

        Try
            If Not IsNothing(matriceCaselle) AndAlso (indiceElemento > -1 And indiceElemento <= UBound(matriceCaselle)) Then

                If UBound(matriceCaselle) > 0 Then

                    For conta As Integer = indiceElemento To UBound(matriceCaselle) - 1
                        ' Elements are copied by assignment; after the loop the last two positions
                        ' hold the same value until ReDim Preserve drops the final one.
                        matriceCaselle(conta) = matriceCaselle(conta + 1)
                    Next

                    ReDim Preserve matriceCaselle(UBound(matriceCaselle) - 1)
                Else
                    matriceCaselle = Nothing
                End If

            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Builds a table named RESULT with one String column VALORE and one row per array element, in
    ''' array order. An empty array gives an empty table, while a Nothing array or a Nothing element
    ''' raises an exception inside the Try and the function returns Nothing, so callers must check
    ''' for it.
    ''' </summary>
    Private Function StringCollectionToDT(ByVal matrice() As String) As DataTable

        Dim dtResult As New DataTable("RESULT")
        dtResult.Columns.Add("VALORE", Type.GetType("System.String"))

        Try
            For conta As Integer = 0 To matrice.GetUpperBound(0)

                dtResult.Rows.Add(New Object() {matrice(conta).ToString})

            Next
        Catch ex As Exception
            dtResult = Nothing
        End Try

        Return dtResult
    End Function
    ''' <summary>
    ''' Lists paper sizes in a RESULT table with PaperName, RawKind, Kind as its enum name, and
    ''' Width and Height as centimetre text. PaperSize dimensions are in hundredths of an inch, so a
    ''' width of 827 appears as "21.01 cm". A Nothing array or element makes the function return
    ''' Nothing; an empty array gives an empty table.
    ''' </summary>
    Private Function PaperSizeCollectionToDT(ByVal matrice() As System.Drawing.Printing.PaperSize) As DataTable

        Dim dtResult As New DataTable("RESULT")
        Dim width As String
        Dim height As String

        dtResult.Columns.Add("PaperName", Type.GetType("System.String"))
        dtResult.Columns.Add("RawKind", Type.GetType("System.Int32"))
        dtResult.Columns.Add("Kind", Type.GetType("System.String"))
        dtResult.Columns.Add("Width", Type.GetType("System.String"))
        dtResult.Columns.Add("Height", Type.GetType("System.String"))


        Try
            For conta As Integer = 0 To matrice.GetUpperBound(0)

                ' CPtoCM already rounds to two decimals and Format pads to two places, so 850
                ' shows as "21.59 cm"; the separator follows the current culture.
                width = Format(CPtoCM(matrice(conta).Width), "0.00") + " cm"
                height = Format(CPtoCM(matrice(conta).Height), "0.00") + " cm"

                dtResult.Rows.Add(New Object() {matrice(conta).PaperName, matrice(conta).RawKind, matrice(conta).Kind.ToString(), width, height})

            Next
        Catch ex As Exception
            dtResult = Nothing
        End Try

        Return dtResult

    End Function

    ''' <summary>
    ''' Fills the five fixed entries of _matriceQueryPredefinite by index, each with a description,
    ''' a flag, a SQL text and a procedure name; the flag is True only for the entry whose SQL text
    ''' is empty and whose procedure name is set. The array must already reach index 4, since
    ''' indexing past its end throws and the exception is rethrown to the caller.
    ''' </summary>
    Private Sub CaricaMatriceQueryPredefinite()

        Try

            'QUERY 0
            Dim p0 As Integer = 0
            _matriceQueryPredefinite(p0).descrizione = "Dati articoli"
            _matriceQueryPredefinite(p0).isStoredProcedure = False
            ' Selects, per article, the default supplier (FORNITOREDEFAULT = 1), the price in the
            ' list marked CORRENTE = 1 and the barcode marked ISDEFAULT = 1, skipping rows flagged
            ' ELIMINATO. The joins are written as WHERE conditions, so they act as inner joins: an
            ' article lacking a matching image, unit, category, supplier, price or barcode row
            ' produces no row. DISTINCT drops repeated identical rows.
            _matriceQueryPredefinite(p0).stringaQuery = "SELECT DISTINCT " _
                                                & " ANAARTICOLI.DENOMINAZIONE AS DENOMINAZIONE," & vbCrLf _
                                                & "ARTICOLI.INPROMOZIONE," & vbCrLf _
                                                & "dbo.FN_GETDENOMINAZIONE_MARCA(ANAARTICOLI.CODMARCA) AS MARCA," & vbCrLf _
                                                & "dbo.FN_GETDENOMINAZIONE_GRUPPO(CATEGORIE.CODGRUPPO) AS GRUPPO," & vbCrLf _
                                                & "dbo.FN_GETDENOMINAZIONE_CATEGORIA(ANAARTICOLI.CODCATEGORIA) AS CATEGORIA," & vbCrLf _
                                                & "dbo.FN_GETDENOMINAZIONE_FORNITORE(ANAARTICOLI.CODFORNITORE) AS FORNITORE," & vbCrLf _
                                                & "RTRIM(BARCODES_ARTICOLI.CODEBARCODE) AS CODEBARCODE," & vbCrLf _
                                                & "ARTICOLI.INCONFEZIONE," & vbCrLf _
                                                & "ANAARTICOLI.DESCRIZIONETUCH," & vbCrLf _
                                                & "IMMAGINI_ARTICOLI.IMAGE," & vbCrLf _
                                                & "ANAARTICOLI.ANNOTAZIONI," & vbCrLf _
                                                & "ARTICOLI_FORNITORI.CODARTFORNITORE," & vbCrLf _
                                                & "ARTICOLI_LISTINI.PREZZOVENDITA," & vbCrLf _
                                                & "ARTICOLI_FORNITORI.PREZZO," & vbCrLf _
                                                & "CATEGORIE.AGIO," & vbCrLf _
                                                & "ANAARTICOLI.MODEACQUISTO," & vbCrLf _
                                                & "ANAARTICOLI.MODEVENDITA," & vbCrLf _
                                                & "ANAARTICOLI.PESO," & vbCrLf _
                                                & "UNITA.VALORE AS UDMRIORDINO," & vbCrLf _
                                                & "ANAARTICOLI.VENDITALIBERA," & vbCrLf _
                                                & "ANAARTICOLI.DATAULTIMOAGGIORNAMENTO" & vbCrLf _
                                                & "FROM ARTICOLI,ANAARTICOLI,  CATEGORIE, ARTICOLI_FORNITORI,BARCODES_ARTICOLI," & vbCrLf _
                                                & "ARTICOLI_LISTINI, IMMAGINI_ARTICOLI, UNITA, LISTINI" & vbCrLf _
                                                & "WHERE	ARTICOLI.CODARTICOLO=ANAARTICOLI.CODARTICOLO  " & vbCrLf _
                                                & "	AND CATEGORIE.CODCATEGORIA = ANAARTICOLI.CODCATEGORIA" & vbCrLf _
                                                & "	AND UNITA.ID = ANAARTICOLI.UDMRIORDINO" & vbCrLf _
                                                & "	AND IMMAGINI_ARTICOLI.CODEARTICOLO = ANAARTICOLI.CODARTICOLO" & vbCrLf _
                                                & "	AND ARTICOLI_FORNITORI.CODARTICOLO = ANAARTICOLI.CODARTICOLO    " & vbCrLf _
                                                & "   AND ARTICOLI_FORNITORI.FORNITOREDEFAULT = 1" & vbCrLf _
                                                & "	AND ARTICOLI_FORNITORI.ELIMINATO = 0" & vbCrLf _
                                                & "	AND ARTICOLI_LISTINI.CODARTICOLO = ANAARTICOLI.CODARTICOLO" & vbCrLf _
                                                & "	AND ARTICOLI_LISTINI.CODLISTINO = LISTINI.CODLISTINO" & vbCrLf _
                                                & "	AND ARTICOLI_LISTINI.ELIMINATO = 0" & vbCrLf _
                                                & "	AND LISTINI.CORRENTE = 1" & vbCrLf _
                                                & "	AND BARCODES_ARTICOLI.CODARTICOLO = ANAARTICOLI.CODARTICOLO" & vbCrLf _
                                                & "	AND BARCODES_ARTICOLI.ELIMINATO = 0" & vbCrLf _
                                                & "	AND BARCODES_ARTICOLI.ISDEFAULT = 1"
            ' Left empty because this entry runs its SQL text, not a stored procedure.
            _matriceQueryPredefinite(p0).nomeStoredProcedure = ""

            'QUERY 1
            Dim p1 As Integer = 1
            _matriceQueryPredefinite(p1).descrizione = "Dati articoli TEG_OLD"
            _matriceQueryPredefinite(p1).isStoredProcedure = False

            ' Five UNION ALL branches split rows by ALIVA. When ALIVA is numeric the sale price is
            ' PRZ_VENVAL2 * (1 + ALIVA / 100), so 10 with ALIVA 22 gives 12.2; otherwise only the
            ' text codes 'IVA0', 'IVA4', 'IVA10' and 'IVA20' match, each with a fixed factor of 1,
            ' 1.04, 1.1 or 1.2 and a literal IVA value. Rows with any other non-numeric ALIVA fall
            ' in no branch. ISNULL turns a missing price into 0 before rounding to two decimals.
            _matriceQueryPredefinite(p1).stringaQuery = "SELECT	ANAART.CODICE                                                   AS CODICE," & vbCrLf _
                                                     & "       ANAART.COD_FORNITORE                                              AS CODICE_FORNITORE," & vbCrLf _
                                                     & "       ANAART.DESCRIZIONE                                              AS DESCRIZIONE," & vbCrLf _
                                                     & "       RTRIM(BARCODE.CODICE)                                           AS BARCODE," & vbCrLf _
                                                     & "       CAST(ROUND(ISNULL(PRZ_VENVAL2 * (1 + (CAST(ALIVA AS FLOAT)/100)),0),2) AS FLOAT) AS PRZ_VENDITA," & vbCrLf _
                                                     & "       ANAART.PRZ_ACQVAL2                                              AS PRZ_ACQUISTO," & vbCrLf _
                                                     & "       CATMERC.DESCRIZIONE                                             AS GRUPPO," & vbCrLf _
                                                     & "       ANAART.PESOGR                                                   AS PESO," & vbCrLf _
                                                     & "       ANAART.ALIVA                                                    AS IVA" & vbCrLf _
                                                     & "FROM	ANAART,BARCODE,CATMERC" & vbCrLf _
                                                     & "WHERE	ANAART.SERIAL = BARCODE.SERIAL" & vbCrLf _
                                                     & "	AND	CATMERC.GRUPPO = ANAART.GRUPPO" & vbCrLf _
                                                     & "	AND ISNUMERIC(ANAART.ALIVA)	= 1" & vbCrLf _
                                                     & "UNION ALL" & vbCrLf _
                                                     & "SELECT	ANAART.CODICE												    AS CODICE," & vbCrLf _
                                                     & "		ANAART.COD_FORNITORE											AS CODICE_FORNITORE," & vbCrLf _
                                                     & "		ANAART.DESCRIZIONE												AS DESCRIZIONE," & vbCrLf _
                                                     & "		RTRIM(BARCODE.CODICE)											AS BARCODE," & vbCrLf _
                                                     & "		CAST(ROUND(ISNULL(PRZ_VENVAL2,0),2) AS FLOAT)					AS PRZ_VENDITA," & vbCrLf _
                                                     & "		ANAART.PRZ_ACQVAL2												AS PRZ_ACQUISTO," & vbCrLf _
                                                     & "		CATMERC.DESCRIZIONE												AS GRUPPO," & vbCrLf _
                                                     & "		ANAART.PESOGR													AS PESO," & vbCrLf _
                                                     & "       '0'												                AS IVA" & vbCrLf _
                                                     & "FROM	ANAART,BARCODE,CATMERC" & vbCrLf _
                                                     & "WHERE	ANAART.SERIAL = BARCODE.SERIAL" & vbCrLf _
                                                     & "	AND	CATMERC.GRUPPO = ANAART.GRUPPO" & vbCrLf _
                                                     & "	AND ISNUMERIC(ANAART.ALIVA)	= 0" & vbCrLf _
                                                     & "	AND ANAART.ALIVA = 'IVA0'" & vbCrLf _
                                                     & "UNION ALL" & vbCrLf _
                                                     & "SELECT	ANAART.CODICE													AS CODICE," & vbCrLf _
                                                     & "		ANAART.COD_FORNITORE											AS CODICE_FORNITORE," & vbCrLf _
                                                     & "		ANAART.DESCRIZIONE												AS DESCRIZIONE," & vbCrLf _
                                                     & "		RTRIM(BARCODE.CODICE)											AS BARCODE," & vbCrLf _
                                                     & "		CAST(ROUND(ISNULL(PRZ_VENVAL2 * 1.04,0),2) AS FLOAT)			AS PRZ_VENDITA," & vbCrLf _
                                                     & "		ANAART.PRZ_ACQVAL2												AS PRZ_ACQUISTO," & vbCrLf _
                                                     & "		CATMERC.DESCRIZIONE												AS GRUPPO," & vbCrLf _
                                                     & "		ANAART.PESOGR													AS PESO," & vbCrLf _
                                                     & "       '4'											                    AS IVA" & vbCrLf _
                                                     & "FROM	ANAART,BARCODE,CATMERC" & vbCrLf _
                                                     & "WHERE	ANAART.SERIAL=BARCODE.SERIAL" & vbCrLf _
                                                     & "	AND	CATMERC.GRUPPO	=	ANAART.GRUPPO" & vbCrLf _
                                                     & "	AND ISNUMERIC(ANAART.ALIVA)	= 0" & vbCrLf _
                                                     & "	AND ANAART.ALIVA = 'IVA4'" & vbCrLf _
                                                     & "UNION ALL" & vbCrLf _
                                                     & "SELECT	ANAART.CODICE													AS CODICE," & vbCrLf _
                                                     & "		ANAART.COD_FORNITORE											AS CODICE_FORNITORE," & vbCrLf _
                                                     & "		ANAART.DESCRIZIONE												AS DESCRIZIONE," & vbCrLf _
                                                     & "		RTRIM(BARCODE.CODICE)											AS BARCODE," & vbCrLf _
                                                     & "		CAST(ROUND(ISNULL(PRZ_VENVAL2 * 1.1,0),2) AS FLOAT)				AS PRZ_VENDITA," & vbCrLf _
                                                     & "		ANAART.PRZ_ACQVAL2												AS PRZ_ACQUISTO," & vbCrLf _
                                                     & "		CATMERC.DESCRIZIONE												AS GRUPPO," & vbCrLf _
                                                     & "		ANAART.PESOGR													AS PESO," & vbCrLf _
                                                     & "       '10'										                    AS IVA" & vbCrLf _
                                                     & "FROM	ANAART,BARCODE,CATMERC" & vbCrLf _
                                                     & "WHERE	ANAART.SERIAL=BARCODE.SERIAL" & vbCrLf _
                                                     & "	AND	CATMERC.GRUPPO	=	ANAART.GRUPPO" & vbCrLf _
                                                     & "	AND ISNUMERIC(ANAART.ALIVA)	= 0" & vbCrLf _
                                                     & "	AND ANAART.ALIVA = 'IVA10'" & vbCrLf _
                                                     & "UNION ALL" & vbCrLf _
                                                     & "SELECT	ANAART.CODICE													AS CODICE," & vbCrLf _
                                                     & "		ANAART.COD_FORNITORE											AS CODICE_FORNITORE," & vbCrLf _
                                                     & "		ANAART.DESCRIZIONE												AS DESCRIZIONE," & vbCrLf _
                                                     & "		RTRIM(BARCODE.CODICE)											AS BARCODE," & vbCrLf _
                                                     & "		CAST(ROUND(ISNULL(PRZ_VENVAL2 * 1.2,0),2) AS FLOAT)				AS PRZ_VENDITA," & vbCrLf _
                                                     & "		ANAART.PRZ_ACQVAL2												AS PRZ_ACQUISTO," & vbCrLf _
                                                     & "		CATMERC.DESCRIZIONE												AS GRUPPO," & vbCrLf _
                                                     & "		ANAART.PESOGR													AS PESO," & vbCrLf _
                                                     & "       '20'									                        AS IVA" & vbCrLf _
                                                     & "FROM	ANAART,BARCODE,CATMERC" & vbCrLf _
                                                     & "WHERE	ANAART.SERIAL=BARCODE.SERIAL" & vbCrLf _
                                                     & "	AND	CATMERC.GRUPPO	=	ANAART.GRUPPO" & vbCrLf _
                                                     & "	AND ISNUMERIC(ANAART.ALIVA)	= 0" & vbCrLf _
                                                     & "	AND ANAART.ALIVA = 'IVA20'" & vbCrLf

            _matriceQueryPredefinite(p1).nomeStoredProcedure = ""

            'QUERY 2
            Dim p2 As Integer = 2
            _matriceQueryPredefinite(p2).descrizione = "Dati Fidelity Cards"
            _matriceQueryPredefinite(p2).isStoredProcedure = False
            ' Pairs each fidelity card barcode with its customer's DENOMINAZIONE through
            ' CLIENTI_FIDELITYCARDS, excluding customers and cards flagged ELIMINATO; a card
            ' linked to several customers appears once per customer.
            _matriceQueryPredefinite(p2).stringaQuery = "SELECT  FIDELITYCARDS.BARCODE ,ANACLIENTI.DENOMINAZIONE" & vbCrLf _
                                                & " FROM FIDELITYCARDS, CLIENTI_FIDELITYCARDS, ANACLIENTI" & vbCrLf _
                                                & "WHERE  ANACLIENTI.CODCLIENTE = CLIENTI_FIDELITYCARDS.CODCLIENTE AND	CLIENTI_FIDELITYCARDS.CODFIDELITYCARDS = FIDELITYCARDS.CODFIDELITYCARDS AND" & vbCrLf _
                                                & "ANACLIENTI.ELIMINATO = 0 And FIDELITYCARDS.ELIMINATO = 0  "
            _matriceQueryPredefinite(p2).nomeStoredProcedure = ""
            'QUERY 3
            Dim p3 As Integer = 3
            _matriceQueryPredefinite(p3).descrizione = "Dati articoli CUSTOM.CODEBARCODE"
            _matriceQueryPredefinite(p3).isStoredProcedure = False
            ' Same columns and joins as entry 0 plus _CUSTOM.ID, but without the ISDEFAULT = 1
            ' barcode filter: a barcode row is kept when codebarcode, compared before RTRIM,
            ' equals _CUSTOM.testo, so any non-deleted barcode listed in _CUSTOM can select the
            ' article, not just the default one.
            _matriceQueryPredefinite(p3).stringaQuery = "SELECT DISTINCT " _
                                                & " ANAARTICOLI.DENOMINAZIONE AS DENOMINAZIONE," & vbCrLf _
                                                & "ARTICOLI.INPROMOZIONE," & vbCrLf _
                                                & "dbo.FN_GETDENOMINAZIONE_MARCA(ANAARTICOLI.CODMARCA) AS MARCA," & vbCrLf _
                                                & "dbo.FN_GETDENOMINAZIONE_GRUPPO(CATEGORIE.CODGRUPPO) AS GRUPPO," & vbCrLf _
                                                & "dbo.FN_GETDENOMINAZIONE_CATEGORIA(ANAARTICOLI.CODCATEGORIA) AS CATEGORIA," & vbCrLf _
                                                & "dbo.FN_GETDENOMINAZIONE_FORNITORE(ANAARTICOLI.CODFORNITORE) AS FORNITORE," & vbCrLf _
                                                & "RTRIM(BARCODES_ARTICOLI.CODEBARCODE) AS CODEBARCODE," & vbCrLf _
                                                & "ARTICOLI.INCONFEZIONE," & vbCrLf _
                                                & "ANAARTICOLI.DESCRIZIONETUCH," & vbCrLf _
                                                & "IMMAGINI_ARTICOLI.IMAGE," & vbCrLf _
                                                & "ANAARTICOLI.ANNOTAZIONI," & vbCrLf _
                                                & "ARTICOLI_FORNITORI.CODARTFORNITORE," & vbCrLf _
                                                & "ARTICOLI_LISTINI.PREZZOVENDITA," & vbCrLf _
                                                & "ARTICOLI_FORNITORI.PREZZO," & vbCrLf _
                                                & "CATEGORIE.AGIO," & vbCrLf _
                                                & "ANAARTICOLI.MODEACQUISTO," & vbCrLf _
                                                & "ANAARTICOLI.MODEVENDITA," & vbCrLf _
                                                & "ANAARTICOLI.PESO," & vbCrLf _
                                                & "UNITA.VALORE AS UDMRIORDINO," & vbCrLf _
                                                & "ANAARTICOLI.VENDITALIBERA," & vbCrLf _
                                                & "ANAARTICOLI.DATAULTIMOAGGIORNAMENTO" & vbCrLf _
                                                & ",_CUSTOM.ID" & vbCrLf _
                                                & "FROM ARTICOLI,ANAARTICOLI,  CATEGORIE, ARTICOLI_FORNITORI,BARCODES_ARTICOLI," & vbCrLf _
                                                & "ARTICOLI_LISTINI, IMMAGINI_ARTICOLI, UNITA, LISTINI" & vbCrLf _
                                                & ",_CUSTOM" & vbCrLf _
                                                & "WHERE	ARTICOLI.CODARTICOLO=ANAARTICOLI.CODARTICOLO  " & vbCrLf _
                                                & "	AND CATEGORIE.CODCATEGORIA = ANAARTICOLI.CODCATEGORIA" & vbCrLf _
                                                & "	AND UNITA.ID = ANAARTICOLI.UDMRIORDINO" & vbCrLf _
                                                & "	AND IMMAGINI_ARTICOLI.CODEARTICOLO = ANAARTICOLI.CODARTICOLO" & vbCrLf _
                                                & "	AND ARTICOLI_FORNITORI.CODARTICOLO = ANAARTICOLI.CODARTICOLO    " & vbCrLf _
                                                & "   AND ARTICOLI_FORNITORI.FORNITOREDEFAULT = 1" & vbCrLf _
                                                & "	AND ARTICOLI_FORNITORI.ELIMINATO = 0" & vbCrLf _
                                                & "	AND ARTICOLI_LISTINI.CODARTICOLO = ANAARTICOLI.CODARTICOLO" & vbCrLf _
                                                & "	AND ARTICOLI_LISTINI.CODLISTINO = LISTINI.CODLISTINO" & vbCrLf _
                                                & "	AND ARTICOLI_LISTINI.ELIMINATO = 0" & vbCrLf _
                                                & "	AND LISTINI.CORRENTE = 1" & vbCrLf _
                                                & "	AND BARCODES_ARTICOLI.CODARTICOLO = ANAARTICOLI.CODARTICOLO" & vbCrLf _
                                                & "	AND BARCODES_ARTICOLI.ELIMINATO = 0" & vbCrLf _
                                                & "  AND codebarcode = _CUSTOM.testo"
            _matriceQueryPredefinite(p3).nomeStoredProcedure = ""
            'QUERY 4
            Dim p4 As Integer = 4
            _matriceQueryPredefinite(p4).descrizione = "Procedura personalizzata"
            ' The only entry flagged as a stored procedure: stringaQuery is left empty and
            ' nomeStoredProcedure holds the name instead.
            _matriceQueryPredefinite(p4).isStoredProcedure = True
            _matriceQueryPredefinite(p4).stringaQuery = ""
            _matriceQueryPredefinite(p4).nomeStoredProcedure = "Z8_LABELSYSTEM_CUSTOM_SELECT"

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#End Region


    ''' <summary>
    ''' CheckedChanged fires both when the radio button becomes checked and when it becomes
    ''' unchecked, so the combo box and field list are cleared in either case; nothing here refills
    ''' them.
    ''' </summary>
    Private Sub _rdbTabella_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbTabella.CheckedChanged
        Try
            _cmbTABELLA.Items.Clear()
            _lsbCAMPI.Items.Clear()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
End Class
