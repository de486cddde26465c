' Wraps stored-procedure calls for a bank-branch registry, keyed by a numeric ID or a 10-character
' ABICAB code, and for switching a workstation's InfoSec database between attached and detached.
' It also reads one integer setting from an XML file. Every database method follows the same
' sequence: check the input, open a new connection, build a parameter array sized to the
' procedure, run the procedure, then read the result table or output parameter. Rows come back
' through a DataTable fill, and scalar results through output parameters read after the call. The
' switch method builds on the state reader, calling it before and after the change.
Imports System.Data.SqlClient

''' <summary>
''' Stateless helper. Each method opens its own connection from GestioneDB.CNS and passes it to
''' GestioneDB.KillConn in Finally, so no connection is kept between calls.
''' </summary>
Public NotInheritable Class DBG_COMMON

#Region "ARCHIVIO_BANCHE_AGENZIE"

    ''' <summary>
    ''' Returns the first row the procedure yields for ID, or Nothing when no row matches. Any ID
    ''' below 1 also returns Nothing, without opening a connection.
    ''' </summary>
    Public Shared Function ARCHIVIO_BANCHE_AGENZIE_GetRow_ByID(ID As Int32) As DataRow
        Dim cn As New SqlClient.SqlConnection
        Dim cms(0) As SqlClient.SqlParameter
        Dim output As DataRow = Nothing
        Dim cRis As Int32 = 0
        Dim dtRis As New DataTable("RISULTATI")

        Try

            ' Exit Function here returns Nothing. The Finally block still runs, on a connection
            ' that was never opened.
            If ID < 1 Then Exit Function

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            cms(0) = GetPar__IN("@ID", ID, SqlDbType.Int)
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "Z0_ARCHIVIO_BANCHE_AGENZIE_SELECT_BY_ID", cms, dtRis)

            cRis = dtRis.Rows.Count
            ' If the procedure returns more than one row, only the first is used.
            Select Case cRis
                Case Is > 0
                    output = dtRis.Rows(0)
            End Select

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return output
    End Function
    ''' <summary>
    ''' Builds a multi-line text for display: bank, branch, address, then "CAP COMUNE PROVINCIA" on
    ''' one line. A "Contatti:" line is added only when RECAPITO is not blank. An empty string means
    ''' the code was rejected or not found.
    ''' </summary>
    Public Shared Function ARCHIVIO_BANCHE_AGENZIE_GetDescrizione_ByABICAB(ABICAB As String) As String
        Dim cn As New SqlClient.SqlConnection
        Dim cms(0) As SqlClient.SqlParameter
        Dim output As String = ""
        Dim cRis As Int32 = 0
        Dim dtRis As New DataTable("RISULTATI")

        Try

            ' ABICAB must not be Nothing, because Trim would throw. Surrounding spaces are ignored
            ' for the length check, so " 1234567890 " passes. The untrimmed value is what gets
            ' sent.
            If ABICAB.Trim.Length <> 10 Then Return output

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            cms(0) = GetPar__IN("@ABICAB", ABICAB, SqlDbType.Char, 10)
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "Z0_ARCHIVIO_BANCHE_AGENZIE_SELECT_BY_ABICAB", cms, dtRis)

            cRis = dtRis.Rows.Count
            Select Case cRis
                Case Is > 0
                    With dtRis.Rows(0)
                        ' For example, a row with CAP 00100, COMUNE Roma and PROVINCIA RM gives
                        ' the fourth line "00100 Roma RM". A blank RECAPITO leaves the text with
                        ' exactly four lines.
                        output = .Item("BANCA") & vbNewLine & .Item("AGENZIA") & vbNewLine & .Item("INDIRIZZO") & vbNewLine & .Item("CAP") & " " & .Item("COMUNE") & " " & .Item("PROVINCIA") _
                           & IIf(.Item("RECAPITO").ToString.Trim <> "", vbNewLine & "Contatti: " & .Item("RECAPITO").ToString.Trim, "")
                    End With
            End Select

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return output
    End Function
    Public Shared Function ARCHIVIO_BANCHE_AGENZIE_GetID_ByABICAB(ABICAB As String) As Int32
        Dim cn As New SqlClient.SqlConnection
        Dim cms(1) As SqlClient.SqlParameter
        Dim output As Int32 = -1

        Try

            If ABICAB.Trim.Length <> 10 Then Return output

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            cms(0) = GetPar__IN("@ABICAB", ABICAB, SqlDbType.Char, 10)
            ' -1 is the value sent in for the output parameter. It is also this method's own
            ' "invalid input" result.
            cms(1) = GetPar_OUT("@ID", -1, SqlDbType.Int)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z0_ARCHIVIO_BANCHE_AGENZIE_GET_ID_BY_ABICAB", cms)
            ' Read only after EseguiSPInTransazione, because output parameter values are set when the command
            ' completes.
            output = cms(1).Value

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return output
    End Function

    ''' <summary>
    ''' Inserts a branch without checking any input locally. Each parameter size below (Char 10,
    ''' Char 5, Char 2, VarChar 250, NChar 16) sets the declared length sent to the procedure.
    ''' utente is passed along with the data.
    ''' </summary>
    Public Shared Sub ARCHIVIO_BANCHE_AGENZIE_INSERT(
                             abicab As String _
                             , banca As String _
                             , agenzia As String _
                             , indirizzo As String _
                             , cap As String _
                             , comune As String _
                             , provincia As String _
                             , recapito As String _
                             , logo As String _
                             , utente As String _
                             )
        Dim cn As New SqlClient.SqlConnection
        Dim cms(9) As SqlClient.SqlParameter

        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            cms(0) = GetPar__IN("@ABICAB", abicab, SqlDbType.Char, 10)
            cms(1) = GetPar__IN("@BANCA", banca, SqlDbType.VarChar, 250)
            cms(2) = GetPar__IN("@AGENZIA", agenzia, SqlDbType.VarChar, 250)
            cms(3) = GetPar__IN("@INDIRIZZO", indirizzo, SqlDbType.VarChar, 250)
            cms(4) = GetPar__IN("@CAP", cap, SqlDbType.Char, 5)
            cms(5) = GetPar__IN("@COMUNE", comune, SqlDbType.VarChar, 250)
            cms(6) = GetPar__IN("@PROVINCIA", provincia, SqlDbType.Char, 2)
            cms(7) = GetPar__IN("@RECAPITO", recapito, SqlDbType.VarChar, 250)
            cms(8) = GetPar__IN("@LOGO", logo, SqlDbType.VarChar, 250)
            cms(9) = GetPar__IN("@UTENTE", utente, SqlDbType.NChar, 16)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z0_ARCHIVIO_BANCHE_AGENZIE_INSERT", cms)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    Public Shared Sub ARCHIVIO_BANCHE_AGENZIE_UPDATE(
                           ID As Int32 _
                            , abicab As String _
                           , banca As String _
                           , agenzia As String _
                           , indirizzo As String _
                           , cap As String _
                           , comune As String _
                           , provincia As String _
                           , recapito As String _
                           , logo As String _
                           , utente As String _
                           )
        Dim cn As New SqlClient.SqlConnection
        Dim cms(10) As SqlClient.SqlParameter

        Try

            If ID < 1 Then Exit Sub

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            cms(0) = GetPar__IN("@ID", ID, SqlDbType.Int)
            cms(1) = GetPar__IN("@ABICAB", abicab, SqlDbType.Char, 10)
            cms(2) = GetPar__IN("@BANCA", banca, SqlDbType.VarChar, 250)
            cms(3) = GetPar__IN("@AGENZIA", agenzia, SqlDbType.VarChar, 250)
            cms(4) = GetPar__IN("@INDIRIZZO", indirizzo, SqlDbType.VarChar, 250)
            cms(5) = GetPar__IN("@CAP", cap, SqlDbType.Char, 5)
            cms(6) = GetPar__IN("@COMUNE", comune, SqlDbType.VarChar, 250)
            cms(7) = GetPar__IN("@PROVINCIA", provincia, SqlDbType.Char, 2)
            cms(8) = GetPar__IN("@RECAPITO", recapito, SqlDbType.VarChar, 250)
            cms(9) = GetPar__IN("@LOGO", logo, SqlDbType.VarChar, 250)
            cms(10) = GetPar__IN("@UTENTE", utente, SqlDbType.NChar, 16)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z0_ARCHIVIO_BANCHE_AGENZIE_UPDATE", cms)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes by ID and passes utente to the procedure. As with the update, an ID below 1 is
    ''' skipped silently.
    ''' </summary>
    Public Shared Sub ARCHIVIO_BANCHE_AGENZIE_DELETE(
                           ID As Int32 _
                            , utente As String _
                           )
        Dim cn As New SqlClient.SqlConnection
        Dim cms(1) As SqlClient.SqlParameter

        Try

            If ID < 1 Then Exit Sub

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            cms(0) = GetPar__IN("@ID", ID, SqlDbType.Int)
            cms(1) = GetPar__IN("@UTENTE", utente, SqlDbType.NChar, 16)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z0_ARCHIVIO_BANCHE_AGENZIE_DELETE", cms)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

#End Region

#Region "INFOSEC_TASK"
    ''' <summary>
    ''' True if attached - False if Detached
    ''' </summary>
    Public Shared Function INFOSEC_GetAttachState(postazione As String) As Boolean
        ' The state comes only from the procedure's @stato bit output. False is just the value
        ' sent in.
        Dim cn As New SqlClient.SqlConnection
        Dim ris As Boolean = False

        Try

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            Dim cms(1) As SqlClient.SqlParameter
            ' postazione is sent as NChar 10, the same declaration the switch method uses.
            cms(0) = GetPar__IN("@postazione", postazione, SqlDbType.NChar, 10)
            cms(1) = GetPar_OUT("@stato", False, SqlDbType.Bit)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_INFOSEC_GET_STATO", cms)
            ris = cms(1).Value

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return ris
    End Function
    ''' <summary>
    ''' True if Currently Attached else False
    ''' </summary>
    Public Shared Function INFOSEC_SwitchAttachDetach(postazione As String) As Boolean
        ' Returns the state read back from the database after the switch, not the value it
        ' requested. So the result shows whether the change actually took effect.
        Dim cn As New SqlClient.SqlConnection
        Dim ris As Boolean = False

        Try
            ' This read uses its own connection, and runs before cn is opened. Its result decides
            ' the direction: attached (True) sends @attach False, and detached sends True.
            Dim currState As Boolean = INFOSEC_GetAttachState(postazione)

            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            Dim cms(5) As SqlClient.SqlParameter
            cms(0) = GetPar__IN("@postazione", postazione, SqlDbType.NChar, 10)
            cms(1) = GetPar__IN("@attach", Not currState, SqlDbType.Bit)
            ' The path and the MDF/LDF file names come from AppParameters and are passed unchanged
            ' to the procedure.
            cms(2) = GetPar__IN("@path", AppParameters._infoSec_Path, SqlDbType.VarChar, 200)
            cms(3) = GetPar__IN("@filemdf", AppParameters._infoSec_Mdf, SqlDbType.VarChar, 50)
            cms(4) = GetPar__IN("@fileldf", AppParameters._infoSec_Ldf, SqlDbType.VarChar, 50)
            cms(5) = GetPar_OUT("@esito", False, SqlDbType.TinyInt)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_INFOSEC_ATTACH_DETACH", cms)

            ' This second read opens another connection while cn is still open. If the state was
            ' False and the attach worked, the result is True.
            ris = INFOSEC_GetAttachState(postazione)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return ris
    End Function
#End Region

#Region "IMPOSTAZIONI"
    ''' <summary>
    ''' The settings read by name through GetImpostazione_TipoIntero.
    ''' </summary>
    Public Enum DBG_IMPOSTAZIONI
        ''' <summary>
        ''' The member name is used literally as the XML element name in the lookup, so renaming a
        ''' member changes which element is read.
        ''' </summary>
        IMPR_GESTIONEDEL_CREDITO
    End Enum

    ''' <summary>
    ''' Reads an integer setting from Configs\Impostazioni.xml, the element named as the enum member.
    ''' An absent, empty or non-numeric value gives predefinito.
    ''' </summary>
    Public Shared Function GetImpostazione_TipoIntero(impostazione As DBG_IMPOSTAZIONI, predefinito As Integer) As Integer
        ' For IMPR_GESTIONEDEL_CREDITO, the XPath is "//IMPR_GESTIONEDEL_CREDITO/text()", searched
        ' anywhere in the document.
        Dim valore As String = GestioneXml.GetValoreXML(Libreria_Impostazioni._VG_mainRoot & "Configs\Impostazioni.xml", "//" & impostazione.ToString & "/text()")
        Dim risultato As Integer
        ' Trim turns a Nothing value into "", which fails the parse. " 3 " gives 3, while "abc" or
        ' "" gives predefinito.
        If Integer.TryParse(Trim(valore), risultato) Then Return risultato
        Return predefinito
    End Function
#End Region

End Class
