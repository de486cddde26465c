#Region "Imports"


Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms

#End Region

''' <summary>
''' COLONNA desinata a contenere una DTPICKER con il formato specificato. "HH:mm"
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class DatagridViewColonnaWithCalendario_FormatoOra_HHmm

    Inherits DataGridViewColumn

    ''' <summary>
    ''' Nel caso è soggetta a variazioni di tipo di cella, assicurarsi che sia una CALENDARIO
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Property CellTemplate() As DataGridViewCell

        Get
            Return MyBase.CellTemplate
        End Get
        Set(ByVal value As DataGridViewCell)
            ' Accepts Nothing, an instance of the HH:mm cell itself, or an instance of one of its
            ' base types such as DataGridViewTextBoxCell. Any other cell type throws
            ' InvalidCastException.
            If value IsNot Nothing AndAlso Not value.[GetType]().IsAssignableFrom(GetType(DatagridViewCellaWithCalendario_FormatoOra_HHmm)) Then
                Throw New InvalidCastException("Deve essere una cella calendario!")
            End If
            MyBase.CellTemplate = value
        End Set

    End Property

    ''' <summary>
    ''' New()
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' Chiamata al costruttore base.
        MyBase.New(New DatagridViewCellaWithCalendario_FormatoOra_HHmm())

    End Sub

End Class


''' <summary>
''' CELLA del datagrid per dati tipo "HH:mm"
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class DatagridViewCellaWithCalendario_FormatoOra_HHmm

    Inherits DataGridViewTextBoxCell


    ''' <summary>
    ''' New()
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' Formato della cella.

        Me.Style.Format = "HH:mm"

    End Sub

    ''' <summary>
    ''' Inizializza la cella e prepara il controllo usando il valore immesso 'HH:mm'
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)

        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)

        ' The grid creates EditingControl from EditType, so this cast holds as long as EditType
        ' returns the HH:mm picker. The cell value then goes through CDate. DBNull or
        ' unconvertible text throws, and Nothing becomes Date.MinValue, which is below the
        ' picker's MinDate and raises ArgumentOutOfRangeException.
        Dim ctl As CalendarEditingControl_FormatoOra_HHmm = CType(DataGridView.EditingControl, CalendarEditingControl_FormatoOra_HHmm)

        ' Inizializzazione.
        ctl.Value = CDate(Me.Value)

    End Sub

    ''' <summary>
    ''' Imposta il tipo del DataGridViewTextBoxEditingControl.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property EditType() As System.Type
        Get
            ' Links the cell to the spin-button time picker instead of the default text box
            ' editor.
            Return GetType(CalendarEditingControl_FormatoOra_HHmm)
        End Get
    End Property

    ''' <summary>
    ''' Imposta il tipo di valore
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property ValueType() As System.Type
        Get
            ' Values stay full Date values. The "HH:mm" format set in the constructor only changes
            ' how they are shown, so the date part is kept underneath.
            Return GetType(Date)
        End Get
    End Property

    ''' <summary>
    ''' Imposta il valore della prima riga.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            ' This is read each time a new row needs it. The value therefore carries today's date
            ' and the current seconds, even though only hours and minutes are shown.
            Return Date.Now
        End Get
    End Property

End Class


''' <summary>
''' Dtpicker definito per supportare il formato "HH:mm"
''' </summary>
''' <remarks></remarks>
Friend NotInheritable Class CalendarEditingControl_FormatoOra_HHmm

    Inherits DateTimePicker
    Implements IDataGridViewEditingControl
    Private dataGridViewControl As DataGridView
    Private valueIsChanged As Boolean = False
    Private rowIndexNum As Integer

    ''' <summary>
    ''' Imposta il formato per visualizzare le sole ore. Applica un controllo "Up Down" invece del calendario.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' A custom "HH:mm" format with ShowUpDown gives hour and minute fields changed by arrows
        ' or spin buttons, with no drop-down calendar.
        Format = DateTimePickerFormat.Custom
        CustomFormat = "HH:mm"
        ShowUpDown = True
    End Sub

    ''' <summary>
    ''' Permette lʼimpostazione e il recupero del valore formattato del controllo.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue

        Get
            ' Returns the culture's long time pattern, so seconds appear (for example "14:05:00")
            ' and no date is included, even though the picker shows only HH:mm. This must stay the
            ' same as GetEditingControlFormattedValue.
            Return Value.ToLongTimeString()
        End Get
        Set(ByVal value As Object)
            ' Values that are not strings are ignored. A string DateTime.Parse cannot read throws
            ' FormatException, and a time-only string is given today's date.
            If TypeOf value Is String Then
                Me.Value = DateTime.Parse(CStr(value))
            End If
        End Set

    End Property

    ''' <summary>
    ''' Restituisce il valore formattato della cella corrente.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue

        Return Value.ToLongTimeString()

    End Function

    ''' <summary>
    ''' Cambia la proprietà in modo dinamico in base alla cella corrente
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl

        Me.Font = dataGridViewCellStyle.Font
        Me.CalendarForeColor = dataGridViewCellStyle.ForeColor
        Me.CalendarMonthBackground = dataGridViewCellStyle.BackColor

    End Sub

    ''' <summary>
    ''' Permette lʼimpostazione e il recupero del numero dellʼindice di riga.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex

        Get
            Return rowIndexNum
        End Get
        Set(ByVal rowIndex As Integer)
            rowIndexNum = rowIndex
        End Set

    End Property

    ''' <summary>
    ''' Permette all'utente di usare le frecce per spostarsi all'interno del controllo DateTimePicker e non per spostarsi da una cella all'altra.
    ''' </summary>
    ''' <remarks></remarks>
    Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey

        ' Masking with Keys.KeyCode drops Shift, Ctrl and Alt, so Shift+Left also stays in the
        ' picker. Every other key, Tab and Enter included, is left to the grid, and
        ' dataGridViewWantsInputKey is not consulted.
        Select Case key And Keys.KeyCode
            Case Keys.Left, Keys.Up, Keys.Down, Keys.Right, Keys.Home, Keys.[End], Keys.PageDown, Keys.PageUp
                Return True
            Case Else
                Return False
        End Select

    End Function

    ''' <summary>
    ''' Chiamato per la trasformazione di una cella in una cella di modifica.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit

    End Sub

    ''' <summary>
    ''' Permette la riposizione del controllo di modifica su modifica del valore.
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange

        Get
            ' The editor keeps its size and position when the value changes.
            Return False
        End Get

    End Property

    ''' <summary>
    ''' Permette l'impostazione e il recupero del DataGridView che contiene la cella.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView

        Get
            Return dataGridViewControl
        End Get
        Set(ByVal dataGridView As DataGridView)
            dataGridViewControl = dataGridView
        End Set

    End Property

    ''' <summary>
    ''' Permette l'impostaziona o il recupero delle notifiche sulla variazione del valore che indica che il valore del controllo è stato modificato.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged

        Get
            Return valueIsChanged
        End Get
        Set(ByVal value As Boolean)
            valueIsChanged = value
        End Set

    End Property

    ''' <summary>
    ''' Imposta il cursore del controllo di modifica al valore del cursore del DataGridView.
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor

        Get
            Return Cursor
        End Get

    End Property

    ''' <summary>
    ''' Sollecita il DataGridView a segnalare che il valore della cella è cambiato. 
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnValueChanged(ByVal eventargs As EventArgs)

        ' The flag is set before the grid is told the cell is dirty, so anything the grid reads
        ' during that call already sees True. ValueChanged subscribers are notified last.
        ' EditingControlDataGridView must already be set, otherwise a value change throws
        ' NullReferenceException.
        valueIsChanged = True
        Me.EditingControlDataGridView.NotifyCurrentCellDirty(True)
        MyBase.OnValueChanged(eventargs)

    End Sub

End Class
