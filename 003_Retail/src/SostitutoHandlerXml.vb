Imports System.IO
Imports System.Xml

''' <summary>
''' Lettore/scrittore del file delle impostazioni: il documento è caricato una volta sola e ogni
''' lettura o scrittura passa per una query XPath. Una chiave che non c'è solleva una eccezione.
''' </summary>
Public Class SostitutoHandlerXml

    ' valore con cui viene salvato un campo vuoto (il nodo testo deve restare presente)
    Private Const VALOREVUOTO As String = "€§@#"

    Private _percorsoFile As String
    Private _documento As New XmlDocument

    ''' <summary>
    ''' Ultima query XPath eseguita (serve a dire quale chiave è mancante o errata)
    ''' </summary>
    Public _lastQueryXPath As String = ""

    Public Sub New(ByVal percorsoFile As String)
        _percorsoFile = Replace(percorsoFile, "\", Path.DirectorySeparatorChar)
        _documento.XmlResolver = Nothing
        Using flusso As New FileStream(_percorsoFile, FileMode.Open, FileAccess.Read)
            _documento.Load(flusso)
        End Using
    End Sub

    Private Function TrovaNodo(ByVal queryXPath As String) As XmlNode
        _lastQueryXPath = queryXPath
        Dim nodo As XmlNode = _documento.SelectSingleNode(queryXPath)
        If IsNothing(nodo) Then Throw New Exception("Nodo non trovato: " & queryXPath)
        Return nodo
    End Function

    ''' <summary>
    ''' Restituisce il testo del nodo indicato dalla query XPath
    ''' </summary>
    Public Function GetValue(ByVal queryXPath As String) As String
        Dim valore As String = TrovaNodo(queryXPath).InnerText
        If valore = VALOREVUOTO Then valore = ""
        Return valore
    End Function

    ''' <summary>
    ''' Scrive il valore nel nodo indicato dalla query XPath e salva il file
    ''' </summary>
    Public Sub SetValue(ByVal queryXPath As String, ByVal nuovoValore As String)
        Dim nodo As XmlNode = TrovaNodo(queryXPath)
        If Trim(nuovoValore) = "" Then nuovoValore = VALOREVUOTO
        nodo.InnerText = nuovoValore
        Using flusso As New FileStream(_percorsoFile, FileMode.Create, FileAccess.Write)
            _documento.Save(flusso)
        End Using
    End Sub

End Class
