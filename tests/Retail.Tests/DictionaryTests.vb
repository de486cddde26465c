Imports System.IO
Imports Retail

''' <summary>
''' The dictionary (install/LINGUA/ITA.xml, loaded as the start loads it) names the modes of the
''' registry screens whose save compares its button's caption with a dictionary text.
''' </summary>
Public Class DictionaryTests
    Inherits Banco

    Public Sub New()
        Libreria_Impostazioni._VG_linguaRoot = Path.Combine(Radice("003_Retail/install/LINGUA/ITA.xml"), "003_Retail", "install", "LINGUA", "ITA.xml")
        Localizzazione.CaricoDizionarioLocalizzazione()
        AvviaServer()
    End Sub

    ''' <summary>
    ''' Operators (A023): an operator loaded from the search puts the screen in update mode, whose
    ''' save updates it under its code; the screen then goes back to the insert caption, the one
    ''' the save's insert branch compares with.
    ''' </summary>
    <Fact>
    Public Sub Operatori_CaricatoSiAggiornaPoiTornaInInserimento()
        ScriviRisposte("SP_UPDATE_OPERATORI", "{""rowsAffected"":1}",
                       "SP_OPERATORI_CONSUMI_SELECT", "{""output"":{""@result"":true}}",
                       "SP_OPERATORI_CONSUMI_DELETE", "{""output"":{""@result"":true}}")
        Dim captions As New List(Of String)
        Dim messaggi As List(Of String) = Esegui(
            Sub()
                Using a023 As New A023_Operatori(Nothing, Nothing, 0, 0)
                    a023.Show()
                    captions.Add(a023._bnInserisce.Text)
                    a023.Operatore = New _Strutture.Operatore With {.codice = "OP007", .denominazione = "BIANCHI LUCA", .cognome = "BIANCHI",
                        .nome = "LUCA", .utente = "LUCA", .password = "1234", .comune = "ROMA", .tipologiaoperatore = "CASSIERE", .noScadenzaPwd = True, .dataInizioPwd = Today, .dataFinePwd = Today.AddYears(1)}
                    captions.Add(a023._bnInserisce.Text)
                    a023._txtTelefono.Text = "02 1234567"
                    a023._bnInserisce.PerformClick()
                    captions.Add(a023._bnInserisce.Text)
                End Using
            End Sub)
        Assert.Empty(messaggi)
        Assert.Equal({Localizzazione._DG("00440512"), Localizzazione._DG("00440538"), Localizzazione._DG("00440512")}, captions.ToArray())
        Dim righe As String() = File.ReadAllLines(Path.Combine(_dati, "journal.jsonl"))
        Dim aggiornamento As String = righe.Single(Function(l) l.Contains("""name"":""SP_UPDATE_OPERATORI"""))
        Assert.Contains("""name"":""@codeOperatore"",""type"":""varchar(5)"",""out"":false,""value"":""OP007""", aggiornamento)
        Assert.Contains("""02 1234567""", aggiornamento)
        Assert.DoesNotContain(righe, Function(l) l.Contains("""name"":""SP_INSERT_OPERATORI"""))
        Assert.Contains(righe, Function(l) l.Contains("""commit"""))
    End Sub

End Class
