Imports System.Xml

Public Module GestioneXml

    ''' <summary>
    ''' Returns the text of the first node matching queryXPath. If no node matches, the inner catch
    ''' turns the null access into "". Load and XPath errors are rethrown. With XmlResolver set to
    ''' Nothing, external resources referenced by the file are not fetched.
    ''' </summary>
    Public Function GetValoreXML(ByVal percorsoFile As String, ByVal queryXPath As String) As String

        Dim valore_letto As String = ""

        Try

            ' istanzio il documento xml e lo carico in memoria
            Dim myXmlDoc As New XmlDocument
            myXmlDoc.XmlResolver = Nothing
            myXmlDoc.Load(percorsoFile)
            If Not IsNothing(myXmlDoc) Then

                ' ricerco la riga che mi desta interesse
                Dim myNode As XmlNode = myXmlDoc.SelectSingleNode(queryXPath)

                ' leggo il valore associato
                Try
                    valore_letto = myNode.InnerText
                    ' This marker is what SetValoreXML stores for blank values, so it reads back
                    ' as "".
                    If valore_letto = "€§@#" Then valore_letto = ""

                Catch exRd As Exception
                    valore_letto = ""
                End Try

                ' rilascio le risorse del nodo corrente
                myNode = Nothing

            End If

            ' rilascio le risorse del documento
            myXmlDoc = Nothing

        Catch exRdVal As Exception
            Throw exRdVal
        End Try

        Return valore_letto

    End Function

    ''' <summary>
    ''' Writes to the first matching node and saves the whole file. If no node matches, the write
    ''' throws and the file is not saved. nuovoValore must not be Nothing because Trim is called on
    ''' it.
    ''' </summary>
    Public Sub SetValoreXML(ByVal percorsoFile As String, ByVal queryXPath As String, ByVal nuovoValore As String)

        Try

            ' istanzio il documento xml e lo carico in memoria
            Dim myXmlDoc As New XmlDocument
            myXmlDoc.XmlResolver = Nothing
            myXmlDoc.Load(percorsoFile)
            If Not IsNothing(myXmlDoc) Then

                ' ricerco la riga che mi desta interesse
                Dim myNode As XmlNode = myXmlDoc.SelectSingleNode(queryXPath)

                ' inserisco il dummy se la scrittura da fare è vuota
                If nuovoValore.Trim = "" Then nuovoValore = "€§@#"

                ' assegno il nuovo valore
                myNode.InnerText = nuovoValore

                ' rilascio le risorse del nodo corrente
                myNode = Nothing

            End If

            ' effettuo il save del documento
            myXmlDoc.Save(percorsoFile)

            ' rilascio le risorse del documento
            myXmlDoc = Nothing

        Catch exSetValXML As Exception
            Throw exSetValXML

        End Try

    End Sub

End Module
