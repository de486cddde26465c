' Declares the designer-managed half of a Windows Forms window: the buttons, labels, panels and
' radio buttons wired with WithEvents, a UI timer, and private state such as the MDI container,
' caller reference, offsets, mode, an integer amount, two thread references and numeric keypad
' buffers. Only Dispose has behaviour here. It releases the designer's component container first
' and then hands the rest of the teardown to the base Form.
Imports System.IO.Ports
Imports System.Threading

Imports Retail.com.glory.fcc.service
Imports Retail.SendMail


<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class B060_DispositivoGloryCashEVO
    Inherits System.Windows.Forms.Form

    Const NOMEFORM As String = "B060_DispositivoGloryCashEVO"
    Const MSGPREFX As String = "????"

    Private _CLSrescaleForm As RidimensionamentoForm

    ' Property
    ' Global Variables
    Private _contenitoreMDI As System.Windows.Forms.Form
    Private _chiamante As Object

    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal
    Private _modalita As Integer

    Private _importoPagamentoErogazione As Integer

    ''' <summary>
    ''' Win32 window-class style bit that removes the window's close box when OR-ed into
    ''' CreateParams.ClassStyle.
    ''' </summary>
    Private Const CP_NOCLOSE_BUTTON As Integer = &H200

    Public frmRipristino As B062_DispositivoGloryCashEVO_Ripristino


    Private gobjVerify As RequireVerifyInfosType
    Private _BUFFER_LastInventary As InventoryResponseType

    Private _threadASCOLTO As Thread
    Private _threadElaborazioneComando As Thread

    ''' <summary>
    ''' Because of WithEvents, any handler declared with a Handles clause on this keypad is attached
    ''' automatically whenever a new instance is assigned to the field.
    ''' </summary>
    Friend WithEvents _tastNum As V006_CommonKeypad
    Private _bufferTastierino As Decimal
    Private _bufferInPercentuale As Boolean
    Private _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' Marks the method so the debugger steps over it instead of stopping inside.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Clean up any components being used.
        If disposing Then
            ' Only the designer container is disposed here. The thread references, the keypad and
            ' the other private fields are not released by this method. The Nothing check covers a
            ' form built without any container-owned components.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs last and regardless of the disposing flag, so the base form always frees its window
        ' handle and child controls after the components are gone.
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents _btnCaricaDaEntrataFINE As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents _btnArchiviazioneCompleta As System.Windows.Forms.Button
    Friend WithEvents _btnArchiviazioneVerifica As System.Windows.Forms.Button
    Friend WithEvents _btnArchiviazioneSurplus As System.Windows.Forms.Button
    Friend WithEvents _rdbSuCassetto As System.Windows.Forms.RadioButton
    Friend WithEvents _rdbInUscita As System.Windows.Forms.RadioButton
    Friend WithEvents _panArchiviazione As System.Windows.Forms.Panel
    Friend WithEvents _panCarico As System.Windows.Forms.Panel
    Friend WithEvents _panManutenzione As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents _btnVediCassetto As System.Windows.Forms.Button
    Friend WithEvents _lblCasse_00500 As System.Windows.Forms.Label
    Friend WithEvents _lblCasse_00010 As System.Windows.Forms.Label
    Friend WithEvents _lblCasse_00005 As System.Windows.Forms.Label
    Friend WithEvents _lblCasse_00002 As System.Windows.Forms.Label
    Friend WithEvents _lblCasse_00001 As System.Windows.Forms.Label
    Friend WithEvents _lblCasse_50000 As System.Windows.Forms.Label
    Friend WithEvents _lblCasse_20000 As System.Windows.Forms.Label
    Friend WithEvents _lblCasse_10000 As System.Windows.Forms.Label
    Friend WithEvents _lblCasse_05000 As System.Windows.Forms.Label
    Friend WithEvents _lblCasse_02000 As System.Windows.Forms.Label
    Friend WithEvents _lblCasse_01000 As System.Windows.Forms.Label
    Friend WithEvents _lblCasse_00200 As System.Windows.Forms.Label
    Friend WithEvents _lblCasse_00100 As System.Windows.Forms.Label
    Friend WithEvents _lblCasse_00050 As System.Windows.Forms.Label
    Friend WithEvents _lblCasse_00020 As System.Windows.Forms.Label
    Friend WithEvents _btnMASSA As System.Windows.Forms.Button
    Friend WithEvents _btnPrelievoDettagliato As System.Windows.Forms.Button
    Friend WithEvents _lblVers As System.Windows.Forms.Label
    ''' <summary>
    ''' Being a Windows Forms timer, its Tick event is raised on the UI thread, so handlers may
    ''' touch controls directly.
    ''' </summary>
    Friend WithEvents _tmrCTRLlistaEventi As System.Windows.Forms.Timer
End Class
