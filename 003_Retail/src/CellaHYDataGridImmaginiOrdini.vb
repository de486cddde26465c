' Paints order grid cells as solid colour blocks that stand for a Boolean value in place of text.
' The column's constructor takes a selector byte, uses it to pick one of the two cell classes as
' its template, and makes the column read-only. Each cell lets the base text box cell paint first
' and then fills an inset rectangle over it. The colour comes from the cell's own GetColor, which
' maps the cell's value to a colour. The two cell classes differ only in that colour mapping.
#Region "Imports"


Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms

#End Region

''' <summary>
''' Colonna DATAGRIDVIEW, opportunamente modificata, per supportare immagini differenziate
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class DatagridViewColonnaWithImmagine

    Inherits DataGridViewColumn

    ''' <summary>
    ''' New(BYTE)
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal colonna As Byte)

        ' 0 selects the two-colour cell and 1 selects the cell that marks only True. Any other
        ' byte assigns no template here.
        Select Case colonna
            Case 0
                Me.CellTemplate = New DatagridViewCellaOrdiniAutomaticoWithImmagine
            Case 1
                Me.CellTemplate = New DatagridViewCellaOrdiniMultiprezziWithImmagine
        End Select

        ' The column is read-only because the colour fill would cover any text typed into the
        ' cell.
        Me.ReadOnly = True

    End Sub

End Class


''' <summary>
''' Cella DATAGRIDVIEW, opportunamente modificata per supportare immagini differenziate
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class DatagridViewCellaOrdiniAutomaticoWithImmagine

    Inherits DataGridViewTextBoxCell

    ''' <summary>
    ''' Paint(...)
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub Paint(ByVal graphics As System.Drawing.Graphics, ByVal clipBounds As System.Drawing.Rectangle, ByVal cellBounds As System.Drawing.Rectangle, ByVal rowIndex As Integer, ByVal cellState As System.Windows.Forms.DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)

        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)

        ' The value must hold a Boolean, because any other boxed type makes DirectCast throw
        ' during painting.
        Dim dataP As Object = DirectCast(value, Boolean)
        ' The fill sits inside the cell borders: a 100×20 cell at (0,0) gives a 95×15 block at
        ' (2,2), leaving 2 pixels at the top and left and 3 at the right and bottom.
        Dim contornoR As Rectangle = New Rectangle(cellBounds.X + 2, cellBounds.Y + 2, cellBounds.Width - 5, cellBounds.Height - 5)

        ' A new brush is made on every paint call, and Using disposes it as soon as the fill is
        ' drawn.
        Using pennello As New SolidBrush(Me.GetColor(CType(dataP, [Boolean])))
            graphics.FillRectangle(pennello, contornoR)
        End Using

        contornoR = Nothing

    End Sub

    ''' <summary>
    ''' GetColor(Boolean)
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetColor(ByVal data As Boolean) As Color

        Dim cellColor As Color = Color.FromArgb(255, 255, 255)

        ' True paints orange-red and False paints light blue, so the white starting value is
        ' always replaced.
        If data = True Then
            cellColor = Color.FromArgb(255, 51, 0)
        Else
            cellColor = Color.FromArgb(51, 153, 255)
        End If

        Return cellColor

    End Function

    ''' <summary>
    ''' New()
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

    End Sub

End Class


''' <summary>
''' Cella DATAGRIDVIEW, opportunamente modificata per supportare immagini differenziate
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class DatagridViewCellaOrdiniMultiprezziWithImmagine

    Inherits DataGridViewTextBoxCell

    ''' <summary>
    ''' Paint(...)
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub Paint(ByVal graphics As System.Drawing.Graphics, ByVal clipBounds As System.Drawing.Rectangle, ByVal cellBounds As System.Drawing.Rectangle, ByVal rowIndex As Integer, ByVal cellState As System.Windows.Forms.DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)

        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)

        ' This cell needs the same Boolean value and uses the same inset as the two-colour cell
        ' above.
        Dim dataP As Object = DirectCast(value, Boolean)
        Dim contornoR As Rectangle = New Rectangle(cellBounds.X + 2, cellBounds.Y + 2, cellBounds.Width - 5, cellBounds.Height - 5)

        Using pennello As New SolidBrush(Me.GetColor(CType(dataP, [Boolean])))
            graphics.FillRectangle(pennello, contornoR)
        End Using

        contornoR = Nothing

    End Sub

    ''' <summary>
    ''' GetColor(Boolean)
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetColor(ByVal data As Boolean) As Color

        Dim cellColor As Color = Color.FromArgb(255, 255, 255)

        ' Only True gets the violet fill. False keeps the white start value, so those cells look
        ' empty.
        If data = True Then
            cellColor = Color.FromArgb(120, 0, 255)
        End If

        Return cellColor

    End Function

    ''' <summary>
    ''' New()
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

    End Sub

End Class
