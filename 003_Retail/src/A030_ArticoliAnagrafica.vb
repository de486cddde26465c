' Declares the state of a partial Windows Forms class: a rescaling helper, database objects,
' cached code strings, an event-bound keypad and references to related forms.
Imports System.data
Imports System.Data.SqlClient
Imports System.Math
Imports Retail.DBAnagrafica
Imports Retail.DBAzienda
Imports Retail.DBStatistiche
Imports Retail.Articolo
Imports Retail.Lotto
Imports Retail.ClientServer
Imports Retail.AdmMsg
Imports Retail.A030_ArticoliAnagrafica
Imports Retail.QtaArtMultilotto


Partial Public Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form


    Private _CLSrescaleForm As RidimensionamentoForm


    Private Const NOMEFORM As String = "A030_ArticoliAnagrafica"
    Private Const MSGPREFX As String = "0005"


    Private _contenitoreMDI As Form
    Private _chiamante As Form

#Region " Eventi e Delegati"
    ''' <summary>
    ''' Only this class can raise the event; other code subscribes with AddHandler or a WithEvents
    ''' reference.
    ''' </summary>
    Public Event AperturaFormArticoliComposti As AperturaFormArticoliCompostiEventHandler
#End Region
    Private _codArticoloFornitore As String
    Private _codConfezione As String
    Private _codeIdTemporaneoConfezioni As Integer
    Private _bInConf As Boolean
    ''' <summary>
    ''' These are fields, so they outlive a single method call and are shared across all parts of
    ''' the partial class.
    ''' </summary>
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    Private _conn As SqlConnection

    Private _artArticolo As _Strutture.Article
    Private _iCount As Integer
    Private _bPrezzoInModifica As Boolean
    Private _iFormato As Integer
    Private _scartaConfezioni As _Strutture.ScartaConfezioni
    Private _fCheckImpDefault As Boolean
    Private _codArticoloByBarcode As String
    Private _codConfezioneByBarcode As String
    Private _codArticoloByFornitore As String
    Private _codConfezioneByFornitore As String

    ''' <summary>
    ''' With WithEvents, methods with Handles clauses follow whichever keypad instance the field
    ''' currently holds.
    ''' </summary>
    Dim WithEvents _tastNum As V006_CommonKeypad

    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' This field is public, so any code holding the form can read or replace it.
    ''' </summary>
    Public _parCALLANIA As _parametriCALLANIA

End Class
