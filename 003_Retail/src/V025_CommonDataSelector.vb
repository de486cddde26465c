' Declares the controls and helper fields of a Windows Forms dialog, plus its disposal logic. The
' controls are WithEvents, so handlers elsewhere in the class can attach to them with Handles
' clauses. The form can also hold an MDI container form and a caller object for its resizing and
' repositioning. Dispose releases the components container before base disposal.
Option Explicit On
Option Strict On


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class V025_CommonDataSelector
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets any code in the assembly reach these controls directly, not just this
    ''' form.
    ''' </summary>
    Friend WithEvents _btn3 As System.Windows.Forms.Button
    Friend WithEvents _btn4 As System.Windows.Forms.Button
    Friend WithEvents _btn5 As System.Windows.Forms.Button
    Friend WithEvents _btn6 As System.Windows.Forms.Button
    Friend WithEvents _btn7 As System.Windows.Forms.Button
    Friend WithEvents _btn8 As System.Windows.Forms.Button
    Friend WithEvents _lblLunedi As System.Windows.Forms.Label
    Friend WithEvents _lblDomenica As System.Windows.Forms.Label
    Friend WithEvents _lblSabato As System.Windows.Forms.Label
    Friend WithEvents _lblVenerdi As System.Windows.Forms.Label
    Friend WithEvents _lblGiovedi As System.Windows.Forms.Label
    Friend WithEvents _lblMercoledi As System.Windows.Forms.Label
    Friend WithEvents _lblMartedi As System.Windows.Forms.Label
    ''' <summary>
    ''' The declaration order of the month buttons has no effect on layout; position and tab order
    ''' are set at initialization.
    ''' </summary>
    Friend WithEvents _btnMese6 As System.Windows.Forms.Button
    Friend WithEvents _btnMese5 As System.Windows.Forms.Button
    Friend WithEvents _btnMese3 As System.Windows.Forms.Button
    Friend WithEvents _btnMese4 As System.Windows.Forms.Button
    Friend WithEvents _btnMese12 As System.Windows.Forms.Button
    Friend WithEvents _btnMese7 As System.Windows.Forms.Button
    Friend WithEvents _btnMese8 As System.Windows.Forms.Button
    Friend WithEvents _btnMese11 As System.Windows.Forms.Button
    Friend WithEvents _btnMese9 As System.Windows.Forms.Button
    Friend WithEvents _btnMese10 As System.Windows.Forms.Button
    Friend WithEvents _btnMese2 As System.Windows.Forms.Button
    Friend WithEvents _btnMese1 As System.Windows.Forms.Button
    Friend WithEvents _btnAnno4 As System.Windows.Forms.Button
    Friend WithEvents _btnAnno2 As System.Windows.Forms.Button
    Friend WithEvents _btnAnno3 As System.Windows.Forms.Button
    Friend WithEvents _btnAnno1 As System.Windows.Forms.Button
    Friend WithEvents _btnNow As System.Windows.Forms.Button
    Friend WithEvents _btnSuccessivo As System.Windows.Forms.Button
    Friend WithEvents _btnPrecedente As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update labels without
    ''' Invoke.
    ''' </summary>
    Friend WithEvents _timAggiornaDataAttuale As System.Windows.Forms.Timer
    Friend WithEvents _bnConferma As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _lblGiornoSettimana As System.Windows.Forms.Label

    ' Questa form supporta solo ridimensionamento e riposizionamento MDI
    ' quando viene aperta con showDialog

    Private _CLSrescaleForm As RidimensionamentoForm

    ''' <summary>
    ''' This holds the class name as a literal, so renaming the class will not update it.
    ''' </summary>
    Private Const NOMEFORM As String = "V025_CommonDataSelector"
    Private Const MSGPREFX As String = "XXXX"

    ' Gestione ridimensionamento e riposizionamento.
    Private _contenitoreMDI As System.Windows.Forms.Form
    ''' <summary>
    ''' Typed as Object, so under Option Strict any member access needs an explicit cast first.
    ''' </summary>
    Private _chiamante As Object
    ' Coordinate da sommare alle nuove coordinate calcolate rispetto 
    ' al posizionamento della form chiamante (x touch screen risolutione 1024x768)

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, since a finalizer call must
        ' not touch other managed objects; the Nothing check covers forms with no container
        ' components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the window handle is freed even without components.
        MyBase.Dispose(disposing)
    End Sub

End Class
