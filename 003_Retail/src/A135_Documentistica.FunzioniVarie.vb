' Partial form class holding helper functions and an event handler for the electronic document
' screen. docXml asks a stored procedure for the XML of the document identified by _codDocumento.
' recuperaEsigibilitaDocumento parses that XML to read a VAT chargeability code.
' ReplaceCaratteriNonValidi turns a string into a file-name-friendly form. Clicking the path box
' lets the user pick a folder. Errors are traced through GestioneErrori instead of being thrown to
' the caller.
Partial Public Class A135_Documentistica
    Inherits System.Windows.Forms.Form

#Region "Funzioni varie"

    ''' <summary>
    ''' Each listed character is replaced by an underscore, one pass per character; for example "A/B
    ''' 1:2" becomes "A_B_1_2". If an exception occurs, the text converted so far is returned,
    ''' because the function name holds the running value.
    ''' </summary>
    Private Function ReplaceCaratteriNonValidi(ByVal input As String) As String
        ReplaceCaratteriNonValidi = input

        Try
            ReplaceCaratteriNonValidi = Replace(ReplaceCaratteriNonValidi, "/", "_")
            ReplaceCaratteriNonValidi = Replace(ReplaceCaratteriNonValidi, "\", "_")
            ReplaceCaratteriNonValidi = Replace(ReplaceCaratteriNonValidi, "|", "_")
            ReplaceCaratteriNonValidi = Replace(ReplaceCaratteriNonValidi, ":", "_")
            ReplaceCaratteriNonValidi = Replace(ReplaceCaratteriNonValidi, " ", "_")
            ReplaceCaratteriNonValidi = Replace(ReplaceCaratteriNonValidi, ">", "_")
            ReplaceCaratteriNonValidi = Replace(ReplaceCaratteriNonValidi, "<", "_")
            ReplaceCaratteriNonValidi = Replace(ReplaceCaratteriNonValidi, "*", "_")
            ReplaceCaratteriNonValidi = Replace(ReplaceCaratteriNonValidi, "?", "_")
            ReplaceCaratteriNonValidi = Replace(ReplaceCaratteriNonValidi, "'", "_")
            ReplaceCaratteriNonValidi = Replace(ReplaceCaratteriNonValidi, "!", "_")
            ReplaceCaratteriNonValidi = Replace(ReplaceCaratteriNonValidi, "&", "_")
            ReplaceCaratteriNonValidi = Replace(ReplaceCaratteriNonValidi, "^", "_")
            ReplaceCaratteriNonValidi = Replace(ReplaceCaratteriNonValidi, "ì", "_")
            ReplaceCaratteriNonValidi = Replace(ReplaceCaratteriNonValidi, "%", "_")
            ReplaceCaratteriNonValidi = Replace(ReplaceCaratteriNonValidi, "$", "_")
            ReplaceCaratteriNonValidi = Replace(ReplaceCaratteriNonValidi, """", "_")
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
        End Try
    End Function

    ''' <summary>
    ''' Recupera il docXML dal db dei documenti elettronici
    ''' </summary>
    ''' <returns></returns>
    Public Function docXml() As String
        ' An empty string is the result when nothing is found or an error occurs;
        ' recuperaEsigibilitaDocumento relies on this.
        docXml = String.Empty
        Try
            Using conn As New SqlClient.SqlConnection(GestioneDB.CNS)
                conn.Open()
                Dim parSPLst(1) As SqlClient.SqlParameter
                ' The document code is sent as a fixed-length NChar of 16 characters.
                parSPLst(0) = GestioneDB.GetPar__IN("@codDoc", _codDocumento, SqlDbType.NChar, 16)
                parSPLst(1) = GestioneDB.GetPar_OUT("@docXML", String.Empty, SqlDbType.NVarChar)
                GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_ADE_SELECT_INFO_FILE_BY_CODDOC", parSPLst, Libreria_Impostazioni._VG_errMode)
                ' Read only after EseguiSPInTransazione, because that call fills the output parameter.
                docXml = parSPLst(1).Value
            End Using
        Catch ex As Exception
            ' Reset here so that no partial output value is returned after a failure.
            docXml = String.Empty
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
        End Try
    End Function

    ''' <summary>
    ''' Recupera l'esigibilità del documento DA INSERIRE (Ovvero ultimo blocco tra quelli già elaborati)
    ''' </summary>
    ''' <returns></returns>
    Private Function recuperaEsigibilitaDocumento() As String
        ' "X" is returned when there is no XML, no summary block carries a non-empty
        ' EsigibilitaIVA, or parsing fails.
        recuperaEsigibilitaDocumento = "X"

        Try
            Dim xmlString As String = docXml()

            ' An empty string here means either a non-electronic document or a failed lookup in
            ' docXml.
            If xmlString = String.Empty Then
                Msg.Info("Il recupero dell'esigibilità è possibile solo per i doc. Elettronici,verrà impostata a vuota.", True)
                Exit Function
            End If

            'carico l'xml
            Dim xml As Xml.XmlDocument = New Xml.XmlDocument
            xml.LoadXml(xmlString)

            ' The element names have no prefix, so XPath matches them only when they are in no
            ' namespace; otherwise the list is empty and "X" is returned.
            Dim lst As Xml.XmlNodeList = xml.DocumentElement.SelectNodes("//FatturaElettronicaBody/DatiBeniServizi/DatiRiepilogo")
            For Each el As Xml.XmlNode In lst
                If el.HasChildNodes Then
                    Dim esigibilitaIVACurrentNode As String = String.Empty
                    ' If one summary block has several EsigibilitaIVA children, the last one read
                    ' wins.
                    For Each elChild As Xml.XmlNode In el.ChildNodes
                        If elChild.Name = "EsigibilitaIVA" Then
                            esigibilitaIVACurrentNode = elChild.InnerText
                        End If
                    Next

                    ' The first block with a non-empty value decides the result, and any later
                    ' blocks are not read.
                    If esigibilitaIVACurrentNode <> String.Empty Then
                        recuperaEsigibilitaDocumento = esigibilitaIVACurrentNode
                        Exit Function
                    End If
                End If
            Next
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
        End Try
    End Function

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' The chosen folder is written to the box only on OK, so Cancel keeps the previous path.
    ''' </summary>
    Private Sub FE_pathDocumento_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FE_pathDocumento.MouseClick
        Try
            If FolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                FE_pathDocumento.Text = FolderBrowserDialog.SelectedPath
            End If
        Catch ex As Exception
            ' On error the path is cleared so that no stale value remains, and the traced message
            ' is shown to the user.
            FE_pathDocumento.Text = String.Empty
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region

End Class
