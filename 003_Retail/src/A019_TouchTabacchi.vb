' Declares the designer-generated half of a touch panel user control, which holds state images,
' eight group buttons, a 0–9 keypad with C and AUX keys, a total box, labels, a refresh timer and
' a debug list. Dispose releases the designer's component container before the base control cleans
' up. Because the fields are declared WithEvents, Handles clauses elsewhere in the class can bind
' to their events.
Imports CKeeperLibV2
Imports System.Windows.Forms
Imports System

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A019_TouchTabacchi
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose (disposing True), never from
        ' the finalizer, and a Nothing container is tolerated.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs last so that it always executes, even when no components were
        ' created.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Assigning a new object to a WithEvents field moves every Handles-bound handler over to that
    ''' object.
    ''' </summary>
    Friend WithEvents _pcbClickRed As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbDisable As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbClick As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbMouseHover As System.Windows.Forms.PictureBox
    Friend WithEvents _pcbBackground As System.Windows.Forms.PictureBox
    Friend WithEvents _picSfondo3 As System.Windows.Forms.PictureBox
    Friend WithEvents _picSfondo2 As System.Windows.Forms.PictureBox
    Friend WithEvents _picSfondo1 As System.Windows.Forms.PictureBox
    Friend WithEvents _picNoSfondo As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Group buttons are declared out of numeric order, and declaration order has no effect on
    ''' layout.
    ''' </summary>
    Friend WithEvents _GRUPPO01 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO02 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO04 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO03 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO08 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO07 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO06 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _GRUPPO05 As Retail.PictureBoxPlusCheckedTextTimer
    Friend WithEvents _ppb_TornaInVendita As Retail.PictureBoxPlus
    Friend WithEvents _txtTotale As System.Windows.Forms.TextBox
    Friend WithEvents _btnPULS_AUX As Retail.PictureBoxPlusTimer
    Friend WithEvents _btnPULS_C As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_0 As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_5 As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_9 As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_4 As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_8 As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_3 As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_7 As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_2 As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_6 As Retail.PictureBoxPlus
    Friend WithEvents _btnPULS_1 As Retail.PictureBoxPlus
    Friend WithEvents _lblEditMode As System.Windows.Forms.Label
    Friend WithEvents _CTRLTouch2 As Retail.PanelTouch2
    Friend WithEvents _picSfondo4 As System.Windows.Forms.PictureBox
    Friend WithEvents _picSfondo5 As System.Windows.Forms.PictureBox
    Friend WithEvents _picSfondo6 As System.Windows.Forms.PictureBox
    Friend WithEvents _lblQTA As System.Windows.Forms.Label
    ''' <summary>
    ''' A Forms timer raises Tick on the UI thread, so its handler can update controls directly.
    ''' </summary>
    Friend WithEvents _tmrRefresh As System.Windows.Forms.Timer
    Friend WithEvents _lsbDEBUG As System.Windows.Forms.ListBox

    Private Const NOMEFORM As String = "A019_TouchTabacchi"
    ''' <summary>
    ''' Until they are assigned, these Color fields hold Color.Empty.
    ''' </summary>
    Private colore_predefinito As Color
    Private colore_selezionato As Color
    Private colore_nonselezionato As Color
    Private colore_shift_attivo As Color

    ''' <summary>
    ''' The table stays Nothing until it is assigned, so any reader must check for that first.
    ''' </summary>
    Private _DT_GruppiTouch As System.Data.DataTable

    Private WithEvents frmImpostazioniPulsante As A015_Touch_GestionePulsante

    ''' <summary>
    ''' When nothing is subscribed, RaiseEvent for these events does nothing.
    ''' </summary>
    Public Event TOUCHTABACCHI_PULSANTE_CLICK As TOUCHTABACCHI_PULSANTE_CLICKEventHandler
    Public Event richiestaAperturaRemotaAnagraficaProdotto As richiestaAperturaRemotaAnagraficaProdottoEventHandler

End Class
