' Holds the working state of a settings form and builds the form. Most fields start as an empty
' string, False or zero, and the description search table is created along with the form. The
' constructor first builds the controls and formats the grids. It then sizes and places the form,
' attaches it to an MDI container when one is passed in, and sets up rescaling. Next it loads
' images and texts, recolors the tab pages and controls, calls read_xml, binds the search table
' and wires the two checkbox handlers.
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Partial Public Class A140_Impostazioni
    Inherits System.Windows.Forms.Form

    Dim _COD_documento As String = ""
    Dim _chiudi As Boolean = False
    Dim _rbSelezionato As String = ""
    '---------------------------------------
    'Dati Impostazioni generali 
    Dim INRAG As String = ""
    Dim INVIA As String = ""
    Dim INPROV As String = ""
    Dim INCAP As String = ""
    Dim INCITTA As String = ""
    Dim INDEPOSITO As String = ""
    Dim INCODCLI As String = ""
    Dim INCOMUNE As String = ""
    Dim INRIV As String = ""
    Dim INTEL As String = ""
    Dim INCOGNOME As String = ""
    Dim INNOME As String = ""
    Dim INPERCORSO As String = ""
    Dim INNOMEFILE As String = ""
    Dim INLIVGIAC As String = ""
    Dim INNCONF As String = ""
    Dim INCHKDECIMALI As Boolean = False
    Dim ININVIOCOMANDE As Boolean = False
    Dim INACCESSO As Boolean = False
    Dim INSCONTOESENTI As Boolean = False
    Dim INLOGASSENTI As Boolean = False
    Dim INESPORTAXLS As Boolean = False
    Dim INLEGGIBILANCE As Boolean = False
    Dim INSKIN As String = ""

    Dim INLINGUA As String = ""
    Dim INDOCUMENTODEFAULT As String = ""

    Dim INSTAMPANTE As String = ""
    Dim INLIMITESCONTRINO As String = ""
    Dim codiceposte As String = ""
    Dim fax As String = ""
    Dim cell As String = ""
    Dim mail As String = ""

    Dim INTURNIAUTOMATICI As Boolean = False 'inserimento turni+scelta listino tramite Lettore di badge 23/05/2013
    Dim INLISTINOPERMANENTE As Boolean = False ' se diverso da False usa quello permanente altrimenti come da turno di lavoro
    Dim _codfornitore As String = ""
    Dim _codRiordino As Integer = 0
    Dim _rigaSelezionata As Integer = 0
    ''' <summary>
    ''' Created with the field, so the table already exists when the constructor binds it as the
    ''' DataSource of _dgv_ListaXDescrizione.
    ''' </summary>
    Dim TABELLARICERCADESC As New DataTable("TABELLARICDESC")
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()

        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            Me.InitializeComponent()
            ' Grid formatting has to follow InitializeComponent, because the grids are only
            ' created there.
            formattagrigliaRicercaXDescrizione()
            formattaGriglia()

            ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY


            With Me
                .Width = 540
                .Height = 496
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(0, 0)
                ' Without an MDI container both offsets are reset to zero, so an offsetMDIY of 30
                ' still adds nothing to the rescaler's title height.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' The rescaler gets a 1024x768 reference size, the title height plus the Y offset, the
            ' border width plus the X offset, and the 540x496 design size set just above.
            _CLSrescaleForm = New RidimensionamentoForm(Me,
                                                    1024,
                                                    768,
                                                    Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY,
                                                    Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX,
                                                    Libreria_Impostazioni._VG_SCALING_bordoHeightFTW,
                                                    Libreria_Impostazioni._VG_SCALING_offsetFonts,
                                                    Libreria_Impostazioni._VG_SCALING_antisbordo,
                                                    540, 496)
            CaricaImmagini()
            CaricaTesti()

            For Each Tp As TabPage In _tb_impostazioni.TabPages
                Tp.BackColor = SystemColors.ControlDarkDark
            Next
            ' Me.Controls holds only the form's direct children, so controls nested inside the tab
            ' pages do not get white text here.
            For Each item As Control In Me.Controls
                item.ForeColor = Color.White
            Next
            read_xml()
            _dgv_ListaXDescrizione.DataSource = Me.TABELLARICERCADESC
            ' The handlers are attached only after read_xml, so checkbox changes made earlier in
            ' the constructor do not raise them.
            AddHandler _chkCopertoState.CheckedChanged, AddressOf _chkCopertoState_CheckedChanged
            AddHandler _chkCopertoRicNumeri.CheckedChanged, AddressOf _chkCopertoRicNumeri_CheckedChanged
        Catch ex As System.Exception
            ' The error is traced with the library's error root and mode and then shown, and
            ' construction goes on instead of throwing, so the form may come out only partly set
            ' up.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

End Class
