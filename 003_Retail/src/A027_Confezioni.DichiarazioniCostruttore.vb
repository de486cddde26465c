' Builds the A027_Confezioni form. The constructor stores the caller and the MDI container, fixes
' the form's size, font and position, and sets up rescaling using the MDI offsets. It then enables
' the action buttons allowed by the requested modality and keeps the item structure. Load work
' runs through SOSTITUTO_EVENTO_LOAD at the end, once every field it may need is set. Any
' exception is traced and shown with Msg.Err instead of being thrown to the caller.
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SQLite
Imports System.Drawing.Bitmap
Imports System.Drawing.Color

Imports RetailDALction


Partial Public Class A027_Confezioni
    Inherits System.Windows.Forms.Form

#Region "Gestione_Dichiarazioni"

    '******************************************************************
    ' VARIABILI
    '******************************************************************
    '
    '
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Declared WithEvents so methods of this class can handle its events; a new empty DataSet is
    ''' created in the constructor.
    ''' </summary>
    Private WithEvents _ds As System.Data.DataSet

    Private _codeConfezione As String = String.Empty
    Private _qtaOld As Double = 0

    Private _isProvenienzaEsterna As Boolean = False

#End Region

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal use As _Enumerazioni.Modality, ByVal modeConfezioni As _Enumerazioni.ModalityConfezioni, ByVal codeIdTemporaneo As Integer, ByVal codeConfezione As String, ByVal STRUTTURA_ARTICOLO As _Strutture.ArticoloInFormConfezione)
        Dim dimensioneFont As Decimal
        Try
            InitializeComponent()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                .Width = 457
                .Height = 318
                dimensioneFont = 8.25D
                .Font = New System.Drawing.Font(.Font.FontFamily, CSng(dimensioneFont), .Font.Style)
                .Location = New System.Drawing.Point(197, 181)
                ' A standalone form has no MDI frame, so the offsets are reset before the rescaler
                ' reads them.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            With Me
                ' This uses the same 457 x 318 size set just above, and runs after that size is
                ' applied.
                ._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, Decimal.Add(Libreria_Impostazioni._VG_SCALING_titoloHeightFTW, _offsetMDIY), Decimal.Add(Libreria_Impostazioni._VG_SCALING_bordoWidthFTW, _offsetMDIX), Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, 457, 318)
            End With
            CaricaImmagini()
            CaricaTesti()
            If Libreria_Impostazioni._VG_errMode = 144 Then
            End If
            _ds = New System.Data.DataSet
            _codeConfezione = codeConfezione
            _codAzienda = AppParameters.Azienda
            RemoveEventTextBoxExcept(Nothing)
            AddEventTextBoxExcept(Nothing)
            _modOperate = use
            ' Only the buttons for the chosen modality are enabled. Update also relabels the
            ' insert button with a localized text, and Total enables insert, delete and search
            ' together.
            Select Case _modOperate
                Case _Enumerazioni.Modality.Insert
                    _bnInserisce.Enabled = True
                Case _Enumerazioni.Modality.Delete
                    _bnElimina.Enabled = True
                Case _Enumerazioni.Modality.Update
                    _bnInserisce.Text = Localizzazione._DG("00170501")
                    _bnInserisce.Enabled = True
                    _bnElimina.Enabled = True
                Case _Enumerazioni.Modality.Query
                    _bnRicerca.Enabled = True
                Case _Enumerazioni.Modality.Total
                    _bnInserisce.Enabled = True
                    _bnElimina.Enabled = True
                    _bnRicerca.Enabled = True
            End Select
            _modConfezioni = modeConfezioni
            ' The previous code and temporary id are stored only in insert mode; otherwise
            ' codeIdTemporaneo is ignored.
            If _modConfezioni = _Enumerazioni.ModalityConfezioni.Insert Then
                _previousCode = codeConfezione
                _codeIdTemporaneo = codeIdTemporaneo
            End If
            Articolo = STRUTTURA_ARTICOLO
            ' Runs last, so Articolo and both modalities are already set when it reads them.
            SOSTITUTO_EVENTO_LOAD()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

End Class
