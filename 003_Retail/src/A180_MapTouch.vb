Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A180_MapTouch
    Inherits System.Windows.Forms.UserControl

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents _pbp_T07 As PictureBoxPlus
    Friend WithEvents _lblMessaggioIstantaneo As System.Windows.Forms.Label
    Friend WithEvents _pbp_T10 As PictureBoxPlus

    Const NOMEFORM = "A180_MapTouch"

    Private colore_predefinito As Color = Color.Purple
    Private colore_selezionato As Color = Color.Red
    Private colore_nonselezionato As Color = Color.Black

    ''' <summary>
    ''' Now is read once, when the instance is built, so these dates keep that moment until
    ''' something reassigns them.
    ''' </summary>
    Private _dataAttuale As Date = Now
    Private _prenotazioniDAL As Date = Now
    Private _prenotazioniAL As Date = Now
    Private _modalitaProgrammazione As Boolean = False

    Private _DT_GruppiTouch As DataTable = Nothing
    ''' <summary>
    ''' Byte keeps group numbers in 0 to 255; assigning a larger or negative value raises
    ''' OverflowException.
    ''' </summary>
    Private _gruppoPredefinito As Byte = 0
    Private _gruppoVisualizzato As Byte = 0

    ''' <summary>
    ''' VB array bounds give the top index, so this holds 31 entries, 0 to 30; writing past index 30
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Private _matriceGruppi(30) As String    'STORICO DEI GRUPPI VISITATI

    Private _buffer_DT_PulsantiTouch As DataTable = Nothing
    Private _modalitaTotaleConti As Boolean = False

    'DICHIARAZIONE DEL TASTIERINO SUL TAVOLO
    Private WithEvents _tastNum As V006_CommonKeypad
    Private _bufferTastierino As Decimal
    Private _bufferAnnulloTastierino As Boolean

    Private _tavoloSorgente As String = ""
    Private _statoTavoloSorgente As Integer = 0
    Private _personeTavoloSorgente As Integer = 0

    ''' <summary>
    ''' A plain public field, so any caller can change it and this control gets no notice of the
    ''' change.
    ''' </summary>
    Public TRIGGERSpostamentoCliente As String = ""

    ''' <summary>
    ''' Being WithEvents, assigning a new search form moves its Handles bindings to the new instance
    ''' and drops them from the old one.
    ''' </summary>
    Private WithEvents _frmRicerca As X010_RicercaGeneralizzata
    Private _ricercaMODE As Integer = 0

#Region " EVENTI "

    '***** EVENTO DI CHIUSURA DEL PADRE *****
    Public Event MAPTOUCH_Chiudi As MAPTOUCH_ChiudiEventHandler


    '***** EVENTO DI INDIVIDUAZIONE DI UN CONTO ALL'INTERNO DELLLA MAPPA *****
    Public Event MAPTOUCH_Seleziona_Conto As MAPTOUCH_Seleziona_ContoEventHandler


    '***** EVENTO DI RESET DEL CONTO SUL TAVOLO SELEZIONATO ***** 
    Public Event MAPTOUCH_Reset_Conto As MAPTOUCH_Reset_ContoEventHandler


    '***** EVENTO DI RICHIESTA PER LA STAMPA DEL CONTO SUL TAVOLO SELEZIONATO ***** 
    Public Event MAPTOUCH_Stampa_preconto As MAPTOUCH_Stampa_precontoEventHandler


    '***** EVENTO DI SELEZIONE DI UN CLIENTE AL TAVOLO SELEZIONATO ***** 
    Public Event MAPTOUCH_Seleziona_Cliente As MAPTOUCH_Seleziona_ClienteEventHandler


    '***** RICHIESTA DI ESECUZIONE DI UN EVENTO DI LOGIN ( IN SEGUITO A UN CANCELLO) ***** 
    Public Event MAPTOUCH_Richiesta_Login As MAPTOUCH_Richiesta_LoginEventHandler


    '***** EVENTO DI SPOSTAMENTO DI UN CONTO SU UN ALTRO TAVOLO ******
    Public Event MAPTOUCH_Sposta_Tavolo_SPLIT As MAPTOUCH_Sposta_Tavolo_SPLITEventHandler

#End Region

    ''' <summary>
    ''' InitializeComponent must run before anything uses the child controls, since they stay
    ''' Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose releases the designer components; on the finalizer path other
        ' managed objects may already be gone and must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs even when components is Nothing, so the base control always gets to free its window
        ' handle.
        MyBase.Dispose(disposing)
    End Sub

End Class
