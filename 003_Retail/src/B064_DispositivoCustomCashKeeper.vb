' Declares the designer-managed half of a Windows Forms window for a cash device: its Dispose
' override, the controls it holds, and the private fields that the class's code shares. The
' controls are declared WithEvents so that Handles clauses can bind their events. The fields keep
' the calling form, the MDI container and its offsets, the current mode and operation, a payment
' or dispense amount, and a keypad input buffer with its flags.
Option Explicit On

Imports CKeeperLibV2
Imports System.IO.Ports
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class B064_DispositivoCustomCashKeeper
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Releases the component container only on an explicit Dispose, when disposing is True,
        ' and only if it exists; components stays Nothing when no non-visual component was added.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the window handle and child controls are released
        ' even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each numeric group of labels has VALORE, INPUT, STATO, MAX and MIN variants, so code for one
    ''' group can be copied to another by changing only the numeric part of the name.
    ''' </summary>
    Friend WithEvents _lbl_00500_MIN As System.Windows.Forms.Label
    Friend WithEvents _lbl_10000_VALORE As System.Windows.Forms.Label
    Friend WithEvents _lbl_10000_INPUT As System.Windows.Forms.Label
    Friend WithEvents _lbl_10000_STATO As System.Windows.Forms.Label
    Friend WithEvents _lbl_10000_MAX As System.Windows.Forms.Label
    Friend WithEvents _lbl_10000_MIN As System.Windows.Forms.Label
    Friend WithEvents _lbl_20000_VALORE As System.Windows.Forms.Label
    Friend WithEvents _lbl_20000_INPUT As System.Windows.Forms.Label
    Friend WithEvents _lbl_20000_STATO As System.Windows.Forms.Label
    Friend WithEvents _lbl_20000_MAX As System.Windows.Forms.Label
    Friend WithEvents _lbl_20000_MIN As System.Windows.Forms.Label
    Friend WithEvents _lblDESC_04 As System.Windows.Forms.Label
    Friend WithEvents _lblDESC_05 As System.Windows.Forms.Label
    Friend WithEvents _lblDESC_03 As System.Windows.Forms.Label
    Friend WithEvents _lblDESC_02 As System.Windows.Forms.Label
    Friend WithEvents _lblDESC_01 As System.Windows.Forms.Label
    Friend WithEvents _lblDESC_09 As System.Windows.Forms.Label
    Friend WithEvents _lblDESC_10 As System.Windows.Forms.Label
    Friend WithEvents _lblDESC_08 As System.Windows.Forms.Label
    Friend WithEvents _lblDESC_07 As System.Windows.Forms.Label
    Friend WithEvents _lblDESC_06 As System.Windows.Forms.Label
    Friend WithEvents _btnEmettiDettagliato As System.Windows.Forms.Button
    Friend WithEvents _btnConferma As System.Windows.Forms.Button
    Friend WithEvents _lblTOTALEtrasf As System.Windows.Forms.Label
    Friend WithEvents _lblRemoveNote As System.Windows.Forms.Label
    Friend WithEvents _btnSvuotamentoCompleto As System.Windows.Forms.Button
    Friend WithEvents _btnSvuotamentoControllato As System.Windows.Forms.Button
    Friend WithEvents _btnSvuotamentoCashBox As System.Windows.Forms.Button
    Friend WithEvents _rdbTUTTO As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbMONETE As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbBANCONOTE As System.Windows.Forms.RadioButton

    Private _CLSrescaleForm As RidimensionamentoForm

    Private Const NOMEFORM As String = "B064_DispositivoCustomCashKeeper"
    Private Const MSGPREFX As String = "????"


    Private _contenitoreMDI As System.Windows.Forms.Form
    Private _chiamante As Object'Form
    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal

    '--------------------------------------------------------
    '   Gestione Modalita:
    '   0 Standar - 1 Pagamento - 2 Erogazione
    Private _modalita As Integer

    Private _operazioneInCorso As Integer


    ''' <summary>
    ''' Declared as Integer, so it holds only whole amounts, unlike the Decimal keypad buffer below.
    ''' </summary>
    Private _importoPagamentoErogazione As Integer
    Private RES As Boolean

    Private _AUTOCLOSE_ON_SUCCESS As Boolean

    ''' <summary>
    ''' Until it is assigned, this field holds 0, which is SPENTO.
    ''' </summary>
    Dim STATODISPOSITIVO As STATIDISPOSITIVO
    ''' <summary>
    ''' WithEvents lets the form handle events raised by the keypad control through Handles clauses.
    ''' </summary>
    Friend WithEvents _tastNum As V006_CommonKeypad

    ''' <summary>
    ''' Dim at class level declares Private fields, so these three are as private as the Private
    ''' fields above.
    ''' </summary>
    Dim _bufferTastierino As Decimal
    Dim _bufferInPercentuale As Boolean
    Dim _bufferAnnulloTastierino As Boolean
End Class
