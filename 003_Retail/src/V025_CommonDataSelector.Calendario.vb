' Draws one month as a calendar grid of 42 day buttons, _btn1 to _btn42. The buttons are read as
' six rows of seven cells, with Monday in the first column. AggiornaGiorno reads the year, month
' and day from the form's VALORE value and works out which day number falls in the first cell. It
' then walks the cells in grid order, giving each the previous cell's number plus one, blanking
' and hiding cells outside the month, and painting the cell that matches VALORE's day as selected.
' VALORE must hold a value before the call, and any exception is caught and passed to the
' program's error-reporting routine instead of reaching the caller.
Partial Public Class V025_CommonDataSelector
    Inherits System.Windows.Forms.Form

#Region "Calendario"

    ''' <summary>
    ''' Sets Text, Visible, BackColor, ForeColor and FlatAppearance.BorderSize on every one of the
    ''' 42 cells in a single pass. A completed call therefore replaces the previous month's layout
    ''' and highlight entirely, and nothing from an earlier month survives. Only VALORE's year,
    ''' month and day are read.
    ''' </summary>
    Private Sub AggiornaGiorno()
        Try
            ' With no value there is no month to draw, so the method returns before touching any
            ' button. The grid keeps whatever the last successful call drew.
            If IsNothing(VALORE) = True Then
                Exit Sub
            End If

            ' These are border widths for FlatAppearance.BorderSize, in pixels. Unselected cells
            ' get 0, which means no border, and the one selected cell gets a 1-pixel outline.
            Dim ControlloValore As Integer = 0
            Dim ControlloSelezione As Integer = 1

            ' These are the two colour pairs used below. Unselected cells are white with black
            ' text, and the selected day is light pink with red text. The red text colour is also
            ' given to every cell of the seventh column, whether or not it is selected.
            Dim coloreNormale As Color = Color.White
            Dim coloreTesto As Color = Color.Black
            Dim coloreSelezionato As Color = Color.LightPink
            Dim coloreTestoSelezionato As Color = Color.Red

            Dim Anno As Integer

            ' This is the upper bound for a visible cell. Cells whose number is above it are
            ' blanked and hidden.
            Dim GiorniDelMese As Integer
            ' Data is always the first day of VALORE's month, so its DayOfWeek tells which column
            ' day 1 belongs in. VALORE's own day matters only for the highlight.
            Dim Data As DateTime

            Dim giorno As Integer

            ' This is the day number shown in cell 1, the Monday column of the first row. Zero or
            ' a negative value means the month starts later in the week, and the leading cells
            ' stay blank.
            Dim primoGiornoSettimana As Integer

            Anno = VALORE.Year

            ' Building the date from VALORE's year and month with day 1 is always valid, whatever
            ' day VALORE holds.
            Data = New DateTime(Anno, VALORE.Month, 1)
            ' DaysInMonth returns 28, 29, 30 or 31 and accounts for leap years, so February is
            ' sized correctly without extra code.
            GiorniDelMese = DateTime.DaysInMonth(Data.Year, Data.Month)
            ' Both values are overwritten before they are read; these are only starting values.
            giorno = 0
            primoGiornoSettimana = 0
            ' Maps the weekday of day 1 to the number shown in cell 1, with columns running Monday
            ' to Sunday. The value is 2 minus the weekday's position (Monday 1 through Sunday 7),
            ' so cell n shows primoGiornoSettimana + n - 1 and day 1 lands in its own weekday's
            ' column. DayOfWeek has exactly seven members and all seven are handled, so no Case
            ' Else is needed.
            Select Case Data.DayOfWeek
                ' Starting on a Monday, cell 1 shows 1 and there are no leading blanks.
                Case DayOfWeek.Monday
                    primoGiornoSettimana = 1
                ' Starting on a Tuesday, cell 1 gets 0 and is hidden, and cell 2 shows 1.
                Case DayOfWeek.Tuesday
                    primoGiornoSettimana = 0
                ' Worked case: a 30-day month starting on a Wednesday gives -1. Cell n then shows
                ' n - 2, so cells 1-2 are hidden, cell 3 shows 1, cell 32 shows 30, and cells
                ' 33-42 are hidden.
                Case DayOfWeek.Wednesday
                    primoGiornoSettimana = -1
                Case DayOfWeek.Thursday
                    primoGiornoSettimana = -2
                Case DayOfWeek.Friday
                    primoGiornoSettimana = -3
                Case DayOfWeek.Saturday
                    primoGiornoSettimana = -4
                ' Starting on a Sunday gives -5. Cells 1-6 are hidden and cell 7 shows 1. In a
                ' 31-day month, day 31 lands in cell 37, the furthest any month can reach, so six
                ' rows always suffice.
                Case DayOfWeek.Sunday
                    primoGiornoSettimana = -5
            End Select

            'Giorno 1
            _btn1.Text = CStr(IIf(primoGiornoSettimana > 0 And primoGiornoSettimana <= GiorniDelMese, primoGiornoSettimana.ToString, ""))
            ' Cell 1 shows primoGiornoSettimana itself. The same 1-to-GiorniDelMese test drives
            ' both Text and Visible, so an out-of-month cell is both empty and hidden. IIf
            ' evaluates both branches every time, but ToString on an Integer cannot fail, so zero
            ' or negative numbers are harmless here.
            _btn1.Visible = (primoGiornoSettimana > 0 And primoGiornoSettimana <= GiorniDelMese)
            ' The highlight compares only the day number. VALORE.Day always lies between 1 and
            ' GiorniDelMese, so only a visible cell can match, and exactly one cell in the grid
            ' does.
            _btn1.BackColor = CType(IIf(primoGiornoSettimana = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn1.ForeColor = CType(IIf(primoGiornoSettimana = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            ' IIf returns Object, so the chosen Integer is converted back with CType before it is
            ' assigned as the border width.
            _btn1.FlatAppearance.BorderSize = CType(IIf(primoGiornoSettimana = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 2
            giorno = primoGiornoSettimana + 1
            ' Each cell takes the number before it plus one. The blocks must therefore stay in
            ' grid order: reordering or dropping one shifts every later day into the wrong column.
            _btn2.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn2.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn2.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn2.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn2.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 3
            giorno = giorno + 1
            ' Cells 1 to 7 form the first row. Cell 3 shows primoGiornoSettimana + 2, which ranges
            ' from -3 to 3, so it is visible only when the month starts between Monday and
            ' Wednesday.
            _btn3.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn3.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn3.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn3.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn3.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 4
            giorno = giorno + 1
            _btn4.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn4.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn4.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn4.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn4.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 5
            giorno = giorno + 1
            ' Cell 5 shows primoGiornoSettimana + 4, ranging from -1 to 5. It is hidden only when
            ' the month starts on Saturday or Sunday.
            _btn5.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn5.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn5.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn5.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn5.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 6
            giorno = giorno + 1
            _btn6.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn6.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn6.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn6.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn6.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 7
            giorno = giorno + 1
            ' Cell 7 shows primoGiornoSettimana + 6, which is always between 1 and 7. This makes
            ' the Sunday cell of the first row the only first-row cell that is visible in every
            ' month.
            _btn7.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn7.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn7.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            ' Both IIf branches give coloreTestoSelezionato, so the text of cell 7 is red whether
            ' or not it is the selected day. Only the background and border tell the selected
            ' state apart in this column.
            _btn7.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTestoSelezionato), Color)
            _btn7.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 8
            giorno = giorno + 1
            ' Cell 8 opens the second row and shows primoGiornoSettimana + 7, which is always
            ' between 2 and 8. Every cell from 8 through 28 is therefore inside any month and
            ' always visible.
            _btn8.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn8.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn8.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn8.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn8.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 9
            giorno = giorno + 1
            ' For a month starting on a Monday, cell 9 shows 9. For one starting on a Sunday, it
            ' shows 3, six days less, matching the six blank cells at the start of the first row.
            _btn9.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn9.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn9.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn9.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn9.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 10
            giorno = giorno + 1
            _btn10.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn10.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn10.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn10.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn10.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)


            'Giorno 11
            giorno = giorno + 1
            _btn11.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn11.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn11.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn11.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn11.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 12
            giorno = giorno + 1
            ' Cell 12 is the Friday column of the second row. Its number is always
            ' primoGiornoSettimana + 11, between 6 and 12.
            _btn12.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn12.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn12.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn12.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn12.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 13
            giorno = giorno + 1
            _btn13.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn13.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn13.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn13.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn13.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 14
            giorno = giorno + 1
            _btn14.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn14.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn14.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            ' As in cell 7, the Sunday column keeps red text in both branches of the IIf.
            _btn14.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTestoSelezionato), Color)
            _btn14.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 15
            giorno = giorno + 1
            ' Cell 15 opens the third row. Rows two to four never contain a hidden cell, because
            ' the highest number among them is cell 28's primoGiornoSettimana + 27, at most 28.
            _btn15.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn15.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn15.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn15.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn15.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 16
            giorno = giorno + 1
            _btn16.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn16.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn16.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn16.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn16.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 17
            giorno = giorno + 1
            _btn17.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn17.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn17.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn17.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn17.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 18
            giorno = giorno + 1
            _btn18.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn18.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn18.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn18.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn18.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 19
            giorno = giorno + 1
            ' Cell 19 shows primoGiornoSettimana + 18, between 13 and 19, so it always holds a
            ' real day.
            _btn19.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn19.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn19.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn19.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn19.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 20
            giorno = giorno + 1
            _btn20.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn20.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn20.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn20.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn20.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 21
            giorno = giorno + 1
            _btn21.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn21.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn21.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            ' Sunday column again: red text is applied whether or not this cell is selected.
            _btn21.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTestoSelezionato), Color)
            _btn21.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 22
            giorno = giorno + 1
            ' Cell 22 opens the fourth row.
            _btn22.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn22.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn22.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn22.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn22.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 23
            giorno = giorno + 1
            _btn23.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn23.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn23.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn23.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn23.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 24
            giorno = giorno + 1
            _btn24.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn24.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn24.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn24.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn24.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 25
            giorno = giorno + 1
            ' Cell 25 shows primoGiornoSettimana + 24, between 19 and 25.
            _btn25.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn25.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn25.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn25.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn25.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 26
            giorno = giorno + 1
            _btn26.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn26.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn26.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn26.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn26.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 27
            giorno = giorno + 1
            _btn27.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn27.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn27.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn27.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn27.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 28
            giorno = giorno + 1
            ' Cell 28 closes the fourth row with primoGiornoSettimana + 27, which is at most 28.
            ' It is the last cell that is visible in every month, including a 28-day February.
            _btn28.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn28.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn28.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn28.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTestoSelezionato), Color)
            _btn28.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 29
            giorno = giorno + 1
            ' Cell 29 opens the fifth row, and from here on visibility depends on month length.
            ' This cell shows primoGiornoSettimana + 28, ranging from 23 to 29. It is hidden only
            ' in a 28-day month that starts on a Monday.
            _btn29.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn29.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn29.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn29.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn29.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 30
            giorno = giorno + 1
            _btn30.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn30.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn30.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn30.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn30.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 31
            giorno = giorno + 1
            ' Cell 31 shows primoGiornoSettimana + 30. With a Monday start it is day 31 and is
            ' visible only in a 31-day month.
            _btn31.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn31.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn31.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn31.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn31.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 32
            giorno = giorno + 1
            _btn32.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn32.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn32.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn32.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn32.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 33
            giorno = giorno + 1
            ' Cell 33 shows primoGiornoSettimana + 32, ranging from 27 to 33. In the worked
            ' Wednesday-start 30-day month it would be 31 and is hidden.
            _btn33.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn33.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn33.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn33.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn33.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 34
            giorno = giorno + 1
            _btn34.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn34.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn34.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn34.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn34.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 35
            giorno = giorno + 1
            _btn35.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn35.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn35.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            ' Cell 35 closes the fifth row with red Sunday text in both branches. Its number
            ' ranges from 29 to 35.
            _btn35.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTestoSelezionato), Color)
            _btn35.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 36
            giorno = giorno + 1
            ' Cell 36 opens the sixth row and shows primoGiornoSettimana + 35, ranging from 30 to
            ' 36. The sixth row therefore appears only for a 31-day month starting on a Saturday,
            ' or a 30- or 31-day month starting on a Sunday.
            _btn36.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn36.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn36.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn36.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn36.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 37
            giorno = giorno + 1
            ' Cell 37 shows primoGiornoSettimana + 36, at least 31. It is visible only for a
            ' 31-day month starting on a Sunday.
            _btn37.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn37.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn37.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn37.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn37.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 38
            giorno = giorno + 1
            ' From cell 38 on, the number is at least primoGiornoSettimana + 37, which is 32 or
            ' more. These cells are always hidden, but they are still assigned so that no earlier
            ' text or highlight lingers on them.
            _btn38.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn38.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn38.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn38.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn38.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 39
            giorno = giorno + 1
            _btn39.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn39.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn39.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn39.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn39.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 40
            giorno = giorno + 1
            _btn40.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn40.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn40.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn40.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn40.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 41
            giorno = giorno + 1
            _btn41.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn41.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn41.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            _btn41.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTesto), Color)
            _btn41.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)

            'Giorno 42
            giorno = giorno + 1
            ' Cell 42 ranges from 36 to 42, so it is always hidden and blank.
            _btn42.Text = CStr(IIf(giorno > 0 And giorno <= GiorniDelMese, giorno.ToString, ""))
            _btn42.Visible = (giorno > 0 And giorno <= GiorniDelMese)
            _btn42.BackColor = CType(IIf(giorno = VALORE.Day, coloreSelezionato, coloreNormale), Color)
            ' The Sunday-column red text rule also applies to this last cell, although it is never
            ' shown.
            _btn42.ForeColor = CType(IIf(giorno = VALORE.Day, coloreTestoSelezionato, coloreTestoSelezionato), Color)
            _btn42.FlatAppearance.BorderSize = CType(IIf(giorno = VALORE.Day, ControlloSelezione, ControlloValore), System.Int32)
            giorno = giorno + 1

        Catch ex As Exception
            ' The exception goes through GestioneErrori.TraceErr, using error settings read from
            ' Libreria_Impostazioni, and is then passed to Msg.Err. Cells assigned before the
            ' failing line keep their new values, and later cells keep the previous month's
            ' values.
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region

End Class
