' Declares the form's nested data holders, named status codes and callback delegate types, and
' handles a few keypad, button, focus and click events. The enums give names to the numeric states
' that the existing comments tie to the controller state machine and to the inventory print.
' Handlers wrapped in Try pass any exception through TraceErr into Msg.Err, so it does not escape
' the UI event.
#Region " Imports "

Imports System.Threading
Imports System.IO.Ports
Imports System.Drawing.Printing

#End Region

Partial Public Class B060_DispositivoGloryCashEVO
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Classes "

    ''' <summary>
    ''' Pairs a Fv string with a piece count held in Piece.
    ''' </summary>
    Public Class CollectClass
        Public Fv As String
        Public Piece As Integer
    End Class

    ''' <summary>
    ''' Carries the command string in, and the integer result plus any caught exception out, so one
    ''' object holds both the request and its outcome.
    ''' </summary>
    Public NotInheritable Class CheckRecvComand_THREADED_Par
        Public stringaComando As String
        Public result As Integer
        Public exept As Exception
    End Class


#End Region

#Region " Declares and Declarations "

    ' Stati di statoController usati dai comandi di carico e archiviazione; i valori sono quelli
    ' della macchina a stati di _tmrCONTROLLER (11 = attesa comandi, 400-470 = carico da cassetto)
    Private Enum StatusEnum As Integer
        IDLE = 11
        CARICO_DA_ENTRATA = 80
        CARICO_DA_CASSETTO = 400
        STARTREPLEALLCHECK = 450
        CARICO_DA_CASSETTO_IN_CORSO = 470
        COLLECTALLDENOMINATOR = 600
    End Enum

    ' Id delle voci di TraceApp
    Private Enum LogCategorie As Integer
        APPLICATION = 1
    End Enum

    Private NotInheritable Class Costanti
        ' Stampa inventario: ammessa solo in attesa comandi; 200 rilegge l'inventario, poi 202 lo stampa
        Public Enum StatusCS As Integer
            StatusCassetteSospeso = 11
            StatusConsegnaBanconote = 200
        End Enum
    End Class

#End Region

#Region " Thread delegates declaration "

    ''' <summary>
    ''' These delegates fix the parameter list a target method must match; for example,
    ''' TraceAppCallback takes a TraceEventType, an integer id such as LogCategorie.APPLICATION, and
    ''' the message text.
    ''' </summary>
    Public Delegate Sub SetEventInventoryCallback(ByVal node As Xml.XmlNode)

    Public Delegate Sub AgglsbEventiCallback(ByVal mess As String)
    Public Delegate Sub TraceAppCallback(ByVal eventType As TraceEventType, ByVal id As Integer, ByVal message As String)
    Public Delegate Sub StartReplenishmentFromCassetteCallback()
    Public Delegate Sub ShowRecoveryScreenCallback(ByVal text As String, ByVal text2 As String)
    Public Delegate Sub SetWarningLabelCallback(ByVal proc As Int32, ByVal devid As String, ByVal fv As String)

#End Region
    
End Class

#Region " Event Handlers "

Partial Public Class B060_DispositivoGloryCashEVO

#Region " KeyBoard Events "
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            ' Only records the cancellation as a flag; this handler changes no other state.
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " Buttons "

    Private Sub _btnDEBUG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnDEBUG.Click
        ' Each click flips visibility, so two clicks bring the test box back to where it started.
        _rtbTEST.Visible = Not _rtbTEST.Visible
    End Sub
#End Region

#Region " GotFocus "

    Private Sub _btnAnnulla_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnAnnulla.GotFocus
        Try
            ' Whenever the cancel button gains focus, focus moves straight on to _btnMASSA, so the
            ' cancel button cannot stay the focused control.
            _btnMASSA.Focus()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region " Click "
    Private Sub _pcbLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pcbLogo.Click
        ' The Try block is empty, so clicking the logo has no effect.
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

End Class
#End Region
