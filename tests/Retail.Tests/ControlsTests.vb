' These tests check the touch controls and input boxes one at a time. Each test builds a control
' in memory, raises its protected handlers directly without a running message loop, and asserts on
' the events the control raises or the state it keeps. The shared helpers come from the Banco base
' class.
Imports System.Drawing
Imports System.Windows.Forms
Imports Retail

''' <summary>
''' The touch controls: each test drives the rule that the control itself decides.
''' </summary>
Public Class ControlsTests
    Inherits Banco

    ''' <summary>
    ''' Exposes the protected OnClick, so a test can raise Click on a PictureBoxPlusChecked without
    ''' a real mouse press.
    ''' </summary>
    Private Class CheckedProva
        Inherits PictureBoxPlusChecked
        Public Sub Clicca()
            OnClick(EventArgs.Empty)
        End Sub
    End Class

#Region " Pulsanti immagine "
    <Fact>
    Public Sub PictureBoxPlusChecked_ShiftModeOneTogglesOnClickAndZeroDoesNot()
        ' With SHIFTMODE 1, a click flips Checked and swaps in the checked image. With 0 it leaves
        ' Checked false.
        Dim spento As New Bitmap(2, 2), acceso As New Bitmap(2, 2)
        Using interruttore As New CheckedProva(), radio As New CheckedProva()
            interruttore.A0_BackImage = spento
            interruttore.A1_BackImageCHECKED = acceso
            interruttore.SHIFTMODE = 1
            Dim letto As Boolean = False
            ' Reading Checked inside the handler shows its value while Click is being raised, not
            ' only after the click returns.
            AddHandler interruttore.Click, Sub(s, e) letto = interruttore.Checked
            interruttore.Clicca()
            Assert.True(letto)
            ' Same checks that the control shows the very bitmap assigned to A1_BackImageCHECKED,
            ' not an equal copy.
            Assert.Same(acceso, interruttore.BackgroundImage)

            radio.SHIFTMODE = 0
            radio.Clicca()
            Assert.False(radio.Checked)
        End Using
    End Sub

    ''' <summary>A press released without a click (right button, or dragged off) ends the long-press countdown: no click follows.</summary>
    <Fact>
    Public Sub LongClickControls_PressReleasedWithoutClickGivesNoClick()
        ' Four long-press controls, all with LONGCLICK 100. Using on the loop variable disposes
        ' each one before the next is built.
        For Each controllo As Control In {New ButtonPlus With {.LONGCLICK = 100}, New LabelPlus With {.LONGCLICK = 100},
                                          New PictureBoxPlusTimer With {.LONGCLICK = 100}, New PictureBoxPlusCheckedTextTimer With {.LONGCLICK = 100}}
            Using controllo
                Dim clic As Integer = 0
                AddHandler controllo.Click, Sub(s, e) clic += 1
                Evento(controllo, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                Evento(controllo, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                ' Waits for a click that might arrive late, so the zero asserted next is not just
                ' a timing accident.
                Attendi(Function() clic > 0, 1)
                Assert.Equal(0, clic)
            End Using
        Next
    End Sub
#End Region

#Region " Pannelli touch "
    <Fact>
    Public Sub PanelTouch_ClickReturnsTheButtonWithItsFont()
        ' The panel is sized before any button is added, so the first layout uses the 1200 x 1000
        ' area.
        Using pannello As New PanelTouch()
            pannello.Size = New Size(1200, 1000)
            Dim pulsante As New PanelTouch2.PULSANTE
            pulsante.posX = 2 : pulsante.posY = 3 : pulsante.forma = 0
            pulsante.testo = "Caffè" : pulsante.codice = "1A0001" : pulsante.pathImmagine = ""
            pulsante.FONT_Name = "Arial" : pulsante.FONT_Size = 18 : pulsante.FONT_Centrato = True
            pannello.PULSANTI_ADD(pulsante)
            Dim ricevuto As PanelTouch.PULSANTE = Nothing
            AddHandler pannello.PULSANTE_CLICK, Sub(p) ricevuto = p
            ' The button's control is the panel's first child. Its click reaches PULSANTE_CLICK
            ' carrying the button's own record, font fields included.
            Evento(pannello.Controls(0), "OnClick", EventArgs.Empty)
            Assert.Equal("1A0001", ricevuto.codice)
            Assert.Equal(18, ricevuto.FONT_Size)
            Assert.True(ricevuto.FONT_Centrato)
        End Using
    End Sub

    <Fact>
    Public Sub PanelTouch_ResizeLaysTheButtonsOnTheNewCells()
        Using pannello As New PanelTouch()
            pannello.Size = New Size(1200, 1000)
            Dim pulsante As New PanelTouch2.PULSANTE
            pulsante.posX = 2 : pulsante.posY = 3 : pulsante.forma = 3
            pulsante.testo = "Caffè" : pulsante.codice = "1A0001" : pulsante.pathImmagine = ""
            pannello.PULSANTI_ADD(pulsante)
            ' cells of 50 x 50: the 2x2 button from column 2, row 3
            pannello.Size = New Size(600, 500)
            ' With 50-unit cells, left = (2 - 1) * 50 = 50 and top = (3 - 1) * 50 = 100. Shape 3
            ' spans 2 x 2 cells, so 100 x 100.
            Assert.Equal(New Rectangle(50, 100, 100, 100), pannello.Controls(0).Bounds)
        End Using
    End Sub

    <Fact>
    Public Sub MapTouch_StateRowsColourTablesAndSelectionReturnsThem()
        ' Places two 1x1 tables, T1 at column 1 and T2 at column 5, then applies a state table and
        ' selects by click.
        Using mappa As New MapTouch()
            mappa.Size = New Size(960, 560)
            For Each nome As String In {"T1", "T2"}
                Dim tavolo As New MapTouch.PULSANTE
                tavolo.label2 = nome : tavolo.posX = IIf(nome = "T1", 1, 5) : tavolo.posY = 1
                tavolo.tipoTavolo = TAVOLI.QUADRATO_1X1 : tavolo.numeroConto = 5000 + mappa.Controls.Count + 1
                mappa.PULSANTI_ADD(tavolo)
            Next
            ' The state rows are read by position, C0 to C5; T2's fifth value, "4", comes back as
            ' postiOccupati. T1 has no row and stays green.
            Dim stati As New DataTable()
            For c As Integer = 0 To 5 : stati.Columns.Add("C" & c) : Next
            stati.Rows.Add("T2", "Rossi", "12,50 €", "", "4", "3")
            mappa.AGGIORNA_PROPRIETA(stati)

            Dim t2 As MapTouch.MapComponent = mappa.Controls(1)
            Assert.Equal(MapTouch.MapComponent.StatoTavolo.Rosso, t2.STATO_TAVOLO)
            Assert.Equal(MapTouch.MapComponent.StatoTavolo.Verde, CType(mappa.Controls(0), MapTouch.MapComponent).STATO_TAVOLO)

            Dim quanti As Integer = 0
            ' Before any click, nothing is selected.
            Assert.False(mappa.GET_SELEZIONATO(quanti).selezionato)
            ' Clicking T2 selects it, and GET_SELEZIONATO then reports one selected table.
            Evento(t2, "OnClick", EventArgs.Empty)
            Dim scelto As MapTouch.PULSANTE = mappa.GET_SELEZIONATO(quanti)
            Assert.Equal(1, quanti)
            Assert.Equal(MapTouch.STATI_TAVOLO.RISTORATIVO_OCCUPATO_CONPRENOTAZIONE, scelto.statoTavolo)
            Assert.Equal(4, scelto.postiOccupati)
            Assert.Equal(5002L, scelto.numeroConto)

            ' A 2x2 table at column 4 would cover T2 (columns 5-6); at column 3 it fits.
            Assert.False(mappa.CONTROLLO_SPAZIO_LIBERO(4, 1, TAVOLI.QUADRATO_1X1))
            Assert.True(mappa.CONTROLLO_SPAZIO_LIBERO(3, 1, TAVOLI.QUADRATO_1X1))
            ' A table starting at the last column, XCELLE, is refused.
            Assert.False(mappa.CONTROLLO_SPAZIO_LIBERO(MapTouch.XCELLE, 1, TAVOLI.QUADRATO_1X1))
        End Using
    End Sub
#End Region

#Region " Tastiere "
    <Fact>
    Public Sub Keyboard_SpecialKeysRaiseTheirCode()
        ' Q and SPAZIO come back as the text " " and Q. INVIO comes back as a special key whose
        ' name is ENTER. The asserted order is the order of the keys in Controls.
        Using tastiera As New V013_CTRL_Keyboard()
            Dim tasti As New List(Of String)
            AddHandler tastiera.KeyClick, Sub(s) tasti.Add(s)
            AddHandler tastiera.SpecialKeyClick, Sub(k) tasti.Add(k.ToString())
            For Each c As Control In tastiera.Controls
                If c.Text = "Q" Or c.Text = "SPAZIO" Or c.Text = "INVIO" Then Evento(c, "OnClick", EventArgs.Empty)
            Next
            Assert.Equal(New String() {"Q", " ", "ENTER"}, tasti.ToArray())
        End Using
    End Sub
#End Region

#Region " Caselle di testo "
    ''' <summary>With the sign allowed, a minus goes before a number without one; a second minus before "-5" is refused.</summary>
    <Fact>
    Public Sub TextBoxCustomPlus_SecondMinusRefused()
        For Each modo As Char In {"I"c, "D"c}
            For Each testo As String In {"5", "-5"}
                Using casella As New textBoxCustomPlus()
                    casella.BELNEZA_caratteriConsentiti = modo
                    casella.BELNEZA_Segno = True
                    casella.Text = testo
                    ' The caret is at 0, so the minus would land before the number.
                    casella.SelectionStart = 0
                    Dim tasto As New KeyPressEventArgs("-"c)
                    Evento(casella, "OnKeyPress", tasto)
                    ' An accepted key comes back unchanged. A refused one comes back as ChrW(0).
                    Assert.Equal(If(testo = "5", "-"c, ChrW(0)), tasto.KeyChar)
                End Using
            Next
        Next
    End Sub

    ''' <summary>A code that no item has clears the code along with the text, and the event carries it empty.</summary>
    <Fact>
    Public Sub ComboBoxErs_UnknownCodeClearsTheCode()
        Using combo As New V040_CTRL_ComboBoxErs()
            Dim voci As New DataTable()
            voci.Columns.Add("CODICE") : voci.Columns.Add("DESCRIZIONE")
            voci.Rows.Add("IT", "ITALIA") : voci.Rows.Add("FR", "FRANCIA")
            ' Items are matched on CODICE, with DESCRIZIONE as the shown text.
            combo.A_DT_Items = voci
            combo.A_CODICE = "IT"
            Dim codici As New List(Of String)
            ' Attached after IT is set, so only the later changes are recorded.
            AddHandler combo.A_CodiceCambiato, Sub(c, d) codici.Add(c)
            combo.A_CODICE = "XK"
            Assert.Equal("", combo.A_CODICE)
            Assert.Equal("", codici.Last())
            combo.A_CODICE = "FR"
            ' A description that no item has clears the code just as an unknown code does, and the
            ' event reports it empty.
            combo.A_DESCRIZIONE = "SPAGNA"
            Assert.Equal("", combo.A_CODICE)
            Assert.Equal("", codici.Last())
        End Using
    End Sub
#End Region

End Class
