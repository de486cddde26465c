''' <summary>
''' Ridimensiona una form e i suoi controlli: la form, disegnata per uno schermo di
''' linkedFormBaseWidth x linkedFormBaseHeight, viene portata in proporzione allo schermo corrente;
''' ad ogni Resize posizioni, dimensioni e caratteri dei controlli seguono la nuova dimensione.
''' </summary>
Public Class RidimensionamentoForm
    Implements IDisposable

    ' dimensioni di partenza della form (quelle per cui è stata disegnata)
    Public _N_initWidth As Decimal
    Public _N_initHeight As Decimal

    ' correttivo (in punti) sulla dimensione dei caratteri
    Public ADJUSTFONTS As Decimal

    Private _form As Control
    Private _titleBarHeight As Decimal
    Private _borderFrameWidth As Decimal
    Private _borderFrameHeight As Decimal
    Private _borderline As Boolean

    ' posizione, dimensione e carattere iniziali di ciascun controllo contenuto
    Private _iniziali As New Dictionary(Of Control, KeyValuePair(Of Rectangle, Single))

    Public Sub New(ByVal ref_formparam As Control, _
                   ByVal linkedFormBaseWidth As Decimal, _
                   ByVal linkedFormBaseHeight As Decimal, _
                   ByVal titleBarHeight As Decimal, _
                   ByVal borderFrameWidth As Decimal, _
                   ByVal borderFrameHeight As Decimal, _
                   ByVal offsetFonts As Decimal, _
                   ByVal borderline As Boolean, _
                   ByVal formMinWidth As Decimal, _
                   ByVal formMinHeight As Decimal)
        _form = ref_formparam
        _titleBarHeight = titleBarHeight
        _borderFrameWidth = borderFrameWidth
        _borderFrameHeight = borderFrameHeight
        _borderline = borderline
        ADJUSTFONTS = offsetFonts
        ' a size not given (-1, as the main window passes) is the form's own
        _N_initWidth = If(formMinWidth > 0, formMinWidth, ref_formparam.Width)
        _N_initHeight = If(formMinHeight > 0, formMinHeight, ref_formparam.Height)

        Dim proprio As SizeF = FattoreCarattere(_form)
        If Not proprio.IsEmpty AndAlso proprio <> New SizeF(1, 1) AndAlso formMinWidth > 0 AndAlso formMinHeight > 0 Then
            ' a form its caller has sized already (moving its anchored controls) goes back to the size Mono's scaling gave it
            _form.ClientSize = New Size(CInt((_N_initWidth - 2 * _borderFrameWidth) * proprio.Width), CInt((_N_initHeight - _titleBarHeight - 2 * _borderFrameHeight) * proprio.Height))
        End If
        MemorizzaControlli(_form, If(proprio.IsEmpty, New SizeF(1, 1), proprio))

        ' la form segue il rapporto tra lo schermo corrente e quello per cui è stata disegnata
        Dim schermo As Rectangle = Screen.PrimaryScreen.Bounds
        _form.Size = New Size(CInt(_N_initWidth * schermo.Width / linkedFormBaseWidth), _
                              CInt(_N_initHeight * schermo.Height / linkedFormBaseHeight))

        AddHandler _form.Resize, AddressOf form_Resize
        SCALAFORM()
    End Sub

    ''' <summary>
    ''' Fattori di scala (larghezza, altezza) dell'area interna della form rispetto a quella iniziale
    ''' </summary>
    Public ReadOnly Property Scaler As SizeF
        Get
            Dim larghezzaIniziale As Decimal = _N_initWidth - 2 * _borderFrameWidth
            Dim altezzaIniziale As Decimal = _N_initHeight - _titleBarHeight - 2 * _borderFrameHeight
            If larghezzaIniziale <= 0 OrElse altezzaIniziale <= 0 Then Return New SizeF(1, 1)
            Return New SizeF(CSng((_form.Width - 2 * _borderFrameWidth) / larghezzaIniziale), _
                             CSng((_form.Height - _titleBarHeight - 2 * _borderFrameHeight) / altezzaIniziale))
        End Get
    End Property

    ''' <summary>
    ''' Riporta tutti i controlli memorizzati alla scala corrente della form
    ''' </summary>
    Public Sub SCALAFORM()
        Dim scala As SizeF = Scaler
        If scala.Width <= 0 OrElse scala.Height <= 0 Then Exit Sub

        _form.SuspendLayout()
        For Each elemento As KeyValuePair(Of Control, KeyValuePair(Of Rectangle, Single)) In _iniziali
            Dim controllo As Control = elemento.Key
            Dim iniziale As Rectangle = elemento.Value.Key
            Dim nuovo As New Rectangle(CInt(iniziale.X * scala.Width), CInt(iniziale.Y * scala.Height), _
                                       CInt(iniziale.Width * scala.Width), CInt(iniziale.Height * scala.Height))

            ' antisbordo: il controllo non esce dall'area del suo contenitore
            If _borderline AndAlso Not IsNothing(controllo.Parent) Then
                If nuovo.Right > controllo.Parent.ClientSize.Width Then nuovo.Width = Math.Max(0, controllo.Parent.ClientSize.Width - nuovo.X)
                If nuovo.Bottom > controllo.Parent.ClientSize.Height Then nuovo.Height = Math.Max(0, controllo.Parent.ClientSize.Height - nuovo.Y)
            End If

            controllo.Bounds = nuovo
            Dim dimensioneCarattere As Single = CSng(elemento.Value.Value * Math.Min(scala.Width, scala.Height) + ADJUSTFONTS)
            If dimensioneCarattere >= 1 Then
                controllo.Font = New Font(controllo.Font.FontFamily, dimensioneCarattere, controllo.Font.Style)
            End If
            ' under Mono a combo box keeps the designer's item height whatever its font: its items take their font's height, as on .NET Framework
            If TypeOf controllo Is ComboBox AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then CType(controllo, ComboBox).ItemHeight = controllo.Font.Height + 2
            ' under Mono a date picker's date gets a font in which it fits the picker, as on .NET Framework; its calendar keeps the scaled font
            If TypeOf controllo Is DateTimePicker AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then
                Dim calendario As Font = controllo.Font
                controllo.Font = New Font(calendario.FontFamily, CarattereData(CType(controllo, DateTimePicker), nuovo.Width), calendario.Style)
                CType(controllo, DateTimePicker).CalendarFont = calendario
            End If
        Next
        _form.ResumeLayout()
    End Sub

    ' The designers drew every form for a font of 6x13 (their AutoScaleDimensions); under Mono the default font
    ' measures 7x14, so AutoScaleMode.Font has already scaled each form and user control by 7/6 x 14/13: its own
    ' size and its controls (a nested form or user control is only moved, its size stays as its parent gave it).
    ' The bounds kept here are the designer's again.
    Private Sub MemorizzaControlli(ByVal contenitore As Control, ByVal fattore As SizeF)
        For Each controllo As Control In contenitore.Controls
            ' a masked box with no text colour of its own shows the window text's, as on .NET Framework
            If TypeOf controllo Is MaskedTextBox AndAlso controllo.ForeColor = contenitore.ForeColor AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then controllo.ForeColor = SystemColors.WindowText
            Dim b As Rectangle = controllo.Bounds
            Dim proprio As SizeF = FattoreCarattere(controllo)
            Dim dimensione As SizeF = If(proprio.IsEmpty, fattore, New SizeF(1, 1))
            _iniziali(controllo) = New KeyValuePair(Of Rectangle, Single)(New Rectangle(CInt(b.X / fattore.Width), CInt(b.Y / fattore.Height), _
                CInt(b.Width / dimensione.Width), CInt(b.Height / dimensione.Height)), controllo.Font.Size)
            MemorizzaControlli(controllo, If(proprio.IsEmpty, fattore, proprio))
            ' under Mono a grid is laid out again once bound, so its DisplayedCells columns take the width of the rows its DataSource gives
            If TypeOf controllo Is DataGridView AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler CType(controllo, DataGridView).DataBindingComplete, Sub(griglia, e) CType(griglia, DataGridView).PerformLayout()
            ' under Mono a click on the arrow of an empty combo box raises DropDown without opening the list: the list opens once its DropDown handlers have filled it
            If TypeOf controllo Is ComboBox AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler CType(controllo, ComboBox).DropDown, AddressOf ApriLista
        Next
    End Sub

    ''' <summary>
    ''' The scaling that AutoScaleMode.Font gave the controls of a form or user control with a scaling of its own
    ''' (Empty for any other control), whose scaling is then switched off: it would scale them once more each
    ''' time SCALAFORM sets their fonts.
    ''' </summary>
    Private Shared Function FattoreCarattere(ByVal controllo As Control) As SizeF
        Dim contenitore As ContainerControl = TryCast(controllo, ContainerControl)
        If IsNothing(contenitore) OrElse contenitore.AutoScaleMode = AutoScaleMode.Inherit Then Return SizeF.Empty
        Dim fattore As New SizeF(1, 1)
        If contenitore.AutoScaleMode = AutoScaleMode.Font Then fattore = New SizeF(contenitore.AutoScaleDimensions.Width / 6, contenitore.AutoScaleDimensions.Height / 13)
        contenitore.AutoScaleMode = AutoScaleMode.None
        Return fattore
    End Function

    ''' <summary>
    ''' Under Mono, the size of a date picker's font (its own at most) at which its widest date fits the given width:
    ''' Mono lays each field of the date (day, separator, month, ...) out as wide as the field's widest value and 1 px
    ''' more, from 2 px into the picker to 2 px before its drop-down button (or its up-down arrows, 17 px).
    ''' </summary>
    Private Shared Function CarattereData(ByVal data As DateTimePicker, ByVal larghezza As Integer) As Single
        Dim formato As String = If(data.Format = DateTimePickerFormat.Custom, data.CustomFormat, If(data.Format = DateTimePickerFormat.Short, "d", If(data.Format = DateTimePickerFormat.Time, "T", "D")))
        Dim testo As String = String.Empty, larghezzaTesto As Single = 0
        Dim carattere As Single = data.Font.Size
        Using immagine As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(immagine)
            ' the widest month and weekday, with a two-digit day, are among the 22nd to the 28th of the months
            For giorno As Integer = 0 To 83
                Dim t As String = New Date(2000, giorno \ 7 + 1, 22 + giorno Mod 7, 23, 58, 58).ToString(formato)
                Dim l As Single = g.MeasureString(t, data.Font).Width
                If l > larghezzaTesto Then testo = t : larghezzaTesto = l
            Next
            Dim spazio As Integer = larghezza - If(data.ShowUpDown, 17, SystemInformation.VerticalScrollBarWidth) - 4 - System.Text.RegularExpressions.Regex.Matches(testo, "\w+|\W+").Count
            Do While carattere > 1 AndAlso g.MeasureString(testo, New Font(data.Font.FontFamily, carattere, data.Font.Style), 250, StringFormat.GenericTypographic).Width > spazio
                carattere -= 0.25F
            Loop
        End Using
        Return carattere
    End Function

    ''' <summary>
    ''' Opens the list of the combo box whose DropDown handlers have run, where Mono showed none, without raising DropDown again
    ''' </summary>
    Private Shared Sub ApriLista(ByVal sender As Object, ByVal e As EventArgs)
        Dim lista As Control = CType(GetType(ComboBox).GetField("listbox_ctrl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(sender), Control)
        If lista IsNot Nothing AndAlso lista.Visible Then Exit Sub
        Dim gestori As ComponentModel.EventHandlerList = CType(GetType(ComponentModel.Component).GetProperty("Events", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(sender, Nothing), ComponentModel.EventHandlerList)
        Dim chiave As Object = GetType(ComboBox).GetField("DropDownEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Dim gestore As [Delegate] = gestori(chiave)
        gestori(chiave) = Nothing
        CType(sender, ComboBox).DroppedDown = True
        gestori(chiave) = gestore
    End Sub

    Private Sub form_Resize(ByVal sender As Object, ByVal e As EventArgs)
        If TypeOf _form Is Form AndAlso CType(_form, Form).WindowState = FormWindowState.Minimized Then Exit Sub
        SCALAFORM()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not IsNothing(_form) Then RemoveHandler _form.Resize, AddressOf form_Resize
        _iniziali.Clear()
        _form = Nothing
    End Sub

End Class
