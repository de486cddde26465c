' Checks the form's top-level text and combo boxes for an empty required field, reporting it and
' returning True.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlClient
Imports System.Web

Partial Public Class A024_TipologieOperatori
    Inherits System.Windows.Forms.Form

#Region "Variabili generali"
  
#End Region

#Region "Form Events"


  
#End Region

#Region "Controlli generici Maschera"
 
  Private Function CheckIsEmpty() As Boolean
    Try
      Dim c As Control
      ' Only direct children of the form are scanned, so controls inside containers are skipped.
      For Each c In Me.Controls
        ' Exact type-name matching excludes subclasses of TextBox or ComboBox.
        If c.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or c.GetType().ToString().Equals("System.Windows.Forms.ComboBox") Then
          If c.Text = "" Then
            Select Case c.Name
              Case "_txtDenominazione"
                Msg.Info(Localizzazione._DG("88880558"), True, 0)
                Clear(_txtDenominazione, False)
                ' Stops at the first empty field, so at most one message appears.
                Return True
            End Select
          End If
        End If
      Next c
      Return False
    Catch ex As Exception
      ' After reporting, the function returns the default False.
      Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try
  End Function

#End Region

#Region "Validation"

#Region "Check Data"


#End Region
#End Region

#Region "Save"


#End Region

End Class
