''' <summary>
''' Works out the folder under _inputPath where a file should go, given a grouping mode and a date.
''' path() picks a layout from _tipologia and appends the year folder and a week, month, two-month,
''' quarter or half-year folder, whose names the private helpers build from _data. Only the SA mode
''' uses the caller's ready-made _dataStr, and it ignores _data; every other mode ignores _dataStr.
''' Inputs are set through write-only properties before path() is called, and every returned path
''' ends with a backslash.
''' </summary>
Public NotInheritable Class EsercenteFilesOnDisk
    Implements IDisposable
    '******************************************************************************
    ' Variabili di Input
    '******************************************************************************
    Private _tipologia As Retail.A213_Esercente.A213_gestioneCartelle
    Private _inputPath As String = String.Empty
    Private _dividiXgg As Boolean = False
    Private _dataStr As String = String.Empty
    ''' <summary>
    ''' Nothing for a Date is its minimum value. If path() runs without _data_ being set, the
    ''' folders it builds are for year 1 and month 1, for example Anno_1.
    ''' </summary>
    Private _data As Date = Nothing
    Public WriteOnly Property _tipologia_() As Retail.A213_Esercente.A213_gestioneCartelle
        Set(ByVal value As Retail.A213_Esercente.A213_gestioneCartelle)
            _tipologia = value
        End Set
    End Property
    Public WriteOnly Property _inputPath_() As String
        Set(ByVal value As String)
            _inputPath = value
        End Set
    End Property
    Public WriteOnly Property _dividiXgg_() As Boolean
        Set(ByVal value As Boolean)
            _dividiXgg = value
        End Set
    End Property
    Public WriteOnly Property _dataStr_() As String
        Set(ByVal value As String)
            _dataStr = value
        End Set
    End Property
    Public WriteOnly Property _data_() As Date
        Set(ByVal value As Date)
            _data = value
        End Set
    End Property

    '******************************************************************************
    ' Dato un InputPath e la divisione del documento lancia una Select
    ' che permette di affinare il metodo Path()
    '******************************************************************************
    Public Function path() As String
        Try
            Select Case _tipologia
                Case A213_Esercente.A213_gestioneCartelle.SA
                    ' Come GG
                    Dim NewPath As String = _inputPath
                    ' With _dividiXgg, the day string becomes a subfolder, giving
                    ' inputPath\dataStr\. Without it, the result is inputPath\ with no date part.
                    If (_dividiXgg) Then
                        NewPath = NewPath & "\" & _dataStr & "\"
                    Else
                        NewPath = NewPath & "\"
                    End If
                    Return NewPath
                Case A213_Esercente.A213_gestioneCartelle.SB
                    ' Come Settimanale
                    Return _inputPath & "\Anno_" & _data.Year.ToString & "\Settimana_" & WeekNumber(_data).ToString & "\"
                Case A213_Esercente.A213_gestioneCartelle.SC
                    ' Come Mensile
                    Return _inputPath & "\Anno_" & _data.Year.ToString & "\" & mensile() & "\"
                Case A213_Esercente.A213_gestioneCartelle.SD
                    ' Come Bimestrale
                    Return _inputPath & "\Anno_" & _data.Year.ToString & "\" & Bimestrale() & "\"
                Case A213_Esercente.A213_gestioneCartelle.SE
                    ' Come Trimestrale
                    Return _inputPath & "\Anno_" & _data.Year.ToString & "\" & Trimestrale() & "\"
                Case A213_Esercente.A213_gestioneCartelle.SF
                    ' Come Semestrale
                    Return _inputPath & "\Anno_" & _data.Year.ToString & "\" & Semestrale() & "\"
                ' Any other value of _tipologia falls back to a single folder per year.
                Case Else
                    ' Come Annuale
                    Return _inputPath & "\Anno_" & _data.Year.ToString & "\"
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Month 12 is reached through Case Else, since Month is always 1 to 12.
    ''' </summary>
    Private Function mensile() As String
        Try
            Select Case _data.Month
                Case 1
                    Return "Gennaio"
                Case 2
                    Return "Febraio"
                Case 3
                    Return "Marzo"
                Case 4
                    Return "Aprile"
                Case 5
                    Return "Maggio"
                Case 6
                    Return "Giugno"
                Case 7
                    Return "Luglio"
                Case 8
                    Return "Agosto"
                Case 9
                    Return "Settembre"
                Case 10
                    Return "Ottobre"
                Case 11
                    Return "Novembre"
                Case Else
                    Return "Dicembre"
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Pairs months two by two; month 3 or 4, for example, gives Mar_Apr.
    ''' </summary>
    Private Function Bimestrale() As String
        Try
            Select Case _data.Month
                Case 1, 2
                    Return "Gen_Feb"
                Case 3, 4
                    Return "Mar_Apr"
                Case 5, 6
                    Return "Mag_Giu"
                Case 7, 8
                    Return "Lug_Ago"
                Case 9, 10
                    Return "Set_Ott"
                Case Else
                    Return "Nov_Dic"
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Three months per folder; month 7, for example, gives Terzo_Trimestre.
    ''' </summary>
    Private Function Trimestrale() As String
        Try
            Select Case _data.Month
                Case 1, 2, 3
                    Return "Primo_Trimestre"
                Case 4, 5, 6
                    Return "Secondo_Trimestre"
                Case 7, 8, 9
                    Return "Terzo_Trimestre"
                Case Else
                    Return "Quarto_Trimestre"
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Months 1 to 6 go to the first folder and months 7 to 12 to the second.
    ''' </summary>
    Private Function Semestrale() As String
        Try
            Select Case _data.Month
                Case 1, 2, 3, 4, 5, 6
                    Return "Primo_Semestre"
                Case Else
                    Return "Secondo_Semestre"
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Private Function WeekNumber(ByVal InDate As Date) As Integer
        Dim WeeksNum As Integer
        Dim YearDayNo As Integer
        Dim FirstDayNo As Integer
        Dim LastDayNo As Integer
        Dim FDdiff As Integer
        Dim LDdiff As Integer
        Dim IsEx As Boolean
        Try
            ' YearDayNo is the day of the year, 1 for the first of January. FirstDayNo and
            ' LastDayNo are the weekdays of the year's first and last day, counted from 0 for
            ' Sunday to 6 for Saturday.
            YearDayNo = Days(InDate)
            FirstDayNo = Microsoft.VisualBasic.Weekday(DateSerial(Year(InDate), 1, 1), FirstDayOfWeek.Sunday) - 1
            LastDayNo = Microsoft.VisualBasic.Weekday(DateSerial(Year(InDate), 12, 31), FirstDayOfWeek.Sunday) - 1
            ' FDdiff works out to 8 minus FirstDayNo, so a year starting on a Monday gives 7 and
            ' one starting on a Saturday gives 2.
            FDdiff = 7 - (FirstDayNo - 1)
            LDdiff = 7 - (LastDayNo - 1)
            ' IsEx marks a year whose first or last day is a Thursday, the only case in which a
            ' week number above 52 is kept.
            If FirstDayNo = 4 Or LastDayNo = 4 Then
                IsEx = True
            Else
                IsEx = False
            End If
            ' CInt rounds to the nearest integer, so the Fix on the next line leaves the value
            ' unchanged. For a year starting on a Monday, day 1 gives (1-7-4)/7 ≈ -1.43, which
            ' rounds to -1; adding 2 gives week 1. Day 8 gives ≈ -0.43, which rounds to 0, so week
            ' 2.
            WeeksNum = CInt((YearDayNo - FDdiff - 4) / 7)
            ' FDdiff of 4 or more means the year starts on Sunday through Thursday, so the first
            ' days already count as week 1 and the offset is 2 instead of 1.
            If FDdiff >= 4 Then WeeksNum = Fix(WeeksNum) + 2 Else WeeksNum = Fix(WeeksNum) + 1
            ' In a year without a Thursday at either end, a number above 52 becomes week 1,
            ' meaning the first week of the next year.
            If WeeksNum > 52 And Not IsEx Then WeeksNum = 1
            ' Week 0 means the day belongs to the previous year's last week, so the result is
            ' taken from that year's 31 December by a recursive call. For a year starting on a
            ' Saturday, day 1 gives (1-2-4)/7 ≈ -0.71, which rounds to -1; adding 1 gives 0.
            If WeeksNum = 0 Then WeeksNum = Me.WeekNumber(Microsoft.VisualBasic.DateSerial(Year(InDate) - 1, 12, 31))
        Catch ex As Exception
            Throw ex
        End Try
        WeekNumber = WeeksNum
    End Function
    Private Function Days(ByVal DayNo As Date) As Integer
        Try
            ' DateSerial with day 0 gives the last day of the previous year, so the difference is
            ' 1 for the first of January. The week arguments have no effect on a Day interval.
            Days = CInt(Microsoft.VisualBasic.DateDiff(Microsoft.VisualBasic.DateInterval.Day, Microsoft.VisualBasic.DateSerial(Microsoft.VisualBasic.Year(DayNo), 1, 0), DayNo, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, Microsoft.VisualBasic.FirstWeekOfYear.Jan1))
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    '******************************************************************************
    'Distruttore
    '******************************************************************************
    Private disposedValue As Boolean
    ''' <summary>
    ''' The first call forces a full garbage collection and waits for pending finalizers; any later
    ''' call only sets the flag.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            GC.Collect()
            GC.WaitForPendingFinalizers()

        End If
        Me.disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Non modificare questo codice. Inserire il codice di finalizzazione in "Dispose(ByVal disposing As Boolean)".
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
