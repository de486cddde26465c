''' <summary>
''' Builds a document from a table of account rows by driving the form passed as _chiamante_ through
''' the same steps used at the counter. It makes the given account the active one, adds each
''' product, selects the client, sets the document type and closes the account, then reads back the
''' receipt and document codes. Callers set the inputs, call Genera, and read _codscontrino_ and
''' _codDocumento_ only after it returns True. Two global settings may be overridden while Genera
''' runs, and they are put back afterwards, as is the form's active account.
''' </summary>
Public NotInheritable Class DocumentoRemoto
    Implements IDisposable
#Region "Variabili/Proprieta in Ingresso"
    Private _idConto As Integer = 0
    Private _multiRigaWrapper As Boolean = False
    ''' <summary>
    ''' Both saved values are read from the globals when the object is built, not when Genera runs.
    ''' If a global changes in between, the Finally block overwrites it with this older value.
    ''' </summary>
    Private _statoRigaMultipla As Boolean = CBool(Libreria_Impostazioni._VG_SCONTRINO_RigaMultipla)
    Private _righeConto As DataTable = Nothing
    Private _chiamante As Object = Nothing
    Private _codOrdine As String = String.Empty
    Private _annullaOperazione As Boolean = False
    Private _codCliente As String = String.Empty
    Private _codscontrino As String = String.Empty
    Private _codDocumento As String = String.Empty
    Private _tipoDoc As Byte = 0
    Private _ProdNonEsentiSuATTWrapper As Boolean = False
    Private _statoProdNonEsentiSuATT As Boolean = Libreria_Impostazioni._VG_DOCUMENTISTICA_ProdottiNONEsentiSuAttestatiEnabled
    Public WriteOnly Property _idConto_() As Integer
        Set(ByVal value As Integer)
            _idConto = value
        End Set
    End Property
    Public WriteOnly Property _multiRigaWrapper_() As Boolean
        Set(ByVal value As Boolean)
            _multiRigaWrapper = value
        End Set
    End Property
    Public WriteOnly Property _ProdNonEsentiSuATTWrapper_() As Boolean
        Set(ByVal value As Boolean)
            _ProdNonEsentiSuATTWrapper = value
        End Set
    End Property
    Public WriteOnly Property _righeConto_() As DataTable
        Set(ByVal value As DataTable)
            _righeConto = value
        End Set
    End Property
    Public WriteOnly Property _chiamante_() As Object
        Set(ByVal value As Object)
            _chiamante = value
        End Set
    End Property
    Public WriteOnly Property _codOrdine_() As String
        Set(ByVal value As String)
            _codOrdine = value
        End Set
    End Property
    Public WriteOnly Property _codCliente_() As String
        Set(ByVal value As String)
            ' The test reads the value already stored, not the incoming one. Assignments are
            ' accepted while the field, once trimmed, differs from 1LTAUA010. Once it holds that
            ' value, every later assignment is ignored.
            If _codCliente.Trim <> "1LTAUA010" Then
                _codCliente = value
            End If
        End Set
    End Property
    Public WriteOnly Property _annullaOperazione_() As Boolean
        Set(ByVal value As Boolean)
            _annullaOperazione = value
        End Set
    End Property
    Public Property _tipoDoc_() As Byte
        Get
            Return _tipoDoc
        End Get
        Set(ByVal value As Byte)
            _tipoDoc = value
        End Set
    End Property
    Public ReadOnly Property _codscontrino_() As String
        Get
            Return _codscontrino
        End Get
    End Property
    Public ReadOnly Property _codDocumento_() As String
        Get
            Return _codDocumento
        End Get
    End Property
#End Region
    Public Function Genera() As Boolean
        Dim idContoAttivoBackup As Integer = 0
        Dim contoAttivoCambiato As Boolean = False
        Try
            ' A blank client code, or one never set, stops generation. Like every failure below,
            ' it ends in the Catch, so the user sees the message and the caller gets False.
            If _codCliente.Trim = String.Empty Then
                Throw New Exception("Cliente Generico, impossibile generare un Documento")
            End If
            ' A Nothing table fails here too, through the resulting exception, and also returns
            ' False; _chiamante_ not being an A010_Principale fails the same way at the casts
            ' below.
            If _righeConto.Rows.Count = 0 Then
                Throw New Exception("Prodotti non presenti nel conto, impossibile generare un Documento")
            End If
            'imposto Temporaneamente la riga SCONTRINO_SetIdContoAttivo
            idContoAttivoBackup = CType(_chiamante, A010_Principale).SCONTRINO_GetIdContoAttivo
            ' The flag is set before any change to the form, so if the reset or any later call
            ' throws, Finally puts the saved account id back.
            contoAttivoCambiato = True
            CType(_chiamante, A010_Principale).A180_MapTouch1_MAPTOUCH_Reset_Conto(_idConto)
            CType(_chiamante, A010_Principale).SCONTRINO_SetIdContoAttivo(_idConto)
            If _codOrdine.Trim <> String.Empty Then
                CType(_chiamante, A010_Principale).SCONTRINO_SetCodiceOrdineEsterno(_codOrdine)
            End If
            ' The wrappers can only switch a setting on. A False wrapper leaves the global as it
            ' is rather than forcing it off. CStr of True gives the string True, which the
            ' constructor reads back with CBool.
            If _multiRigaWrapper Then
                Libreria_Impostazioni._VG_SCONTRINO_RigaMultipla = CStr(_multiRigaWrapper)
            End If
            If _ProdNonEsentiSuATTWrapper Then
                Libreria_Impostazioni._VG_DOCUMENTISTICA_ProdottiNONEsentiSuAttestatiEnabled = _ProdNonEsentiSuATTWrapper
            End If
            For Each rigaProd As DataRow In _righeConto.Rows
                ' Rows with zero or negative QUANTITA are skipped. The quantity is passed as
                ' Decimal, so a fractional value such as 0.5 is added as it is.
                If CDec(rigaProd("QUANTITA")) > 0 Then
                    CType(_chiamante, A010_Principale).SCONTRINO_AggiuntaArticolo(CStr(rigaProd("CODPRODOTTO")), CDec(rigaProd("QUANTITA")))
                End If
            Next
            CType(_chiamante, A010_Principale).A180_MapTouch1_MAPTOUCH_Seleziona_Cliente(_codCliente)
            CType(_chiamante, A010_Principale).SCONTRINO_SetTipoDocumento(_tipoDoc)
            CType(_chiamante, A010_Principale).SCONTRINO_ChiusuraDelContoAttivo()
            'ripristino il valore iniziale della riga SCONTRINO_SetIdContoAttivo
            CType(_chiamante, A010_Principale).SCONTRINO_SetIdContoAttivo(idContoAttivoBackup)
            contoAttivoCambiato = False
            ' When _annullaOperazione is set, the account is reset again and the method returns
            ' True without reading the codes. _codscontrino_ and _codDocumento_ then keep their
            ' previous values, which are empty on a fresh instance.
            If _annullaOperazione Then
                CType(_chiamante, A010_Principale).A180_MapTouch1_MAPTOUCH_Reset_Conto(_idConto)
                Return True
            End If
            _codscontrino = CType(_chiamante, A010_Principale).SCONTRINO_RecuperoCodiceScontrino
            _codDocumento = CType(_chiamante, A010_Principale).SCONTRINO_RecuperoCodiceDocumento
            Return True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
            Return False
        Finally
            If contoAttivoCambiato Then
                CType(_chiamante, A010_Principale).SCONTRINO_SetIdContoAttivo(idContoAttivoBackup)
            End If
            ' Both globals are restored on every path (success, cancel or failure), whether or not
            ' Genera changed them.
            Libreria_Impostazioni._VG_SCONTRINO_RigaMultipla = CStr(_statoRigaMultipla)
            Libreria_Impostazioni._VG_DOCUMENTISTICA_ProdottiNONEsentiSuAttestatiEnabled = _statoProdNonEsentiSuATT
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
