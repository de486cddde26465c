' Exports sales movements in two steps. caricaFromDb runs SP_SMARTEDI_MOVIMENTI for the configured
' dl and pv inside a transaction and turns each returned row into a RigaVendita, whose setters
' validate and normalize the columns. scaricaToFile then writes those rows as unseparated lines to
' a text file and can copy it to a backup path. Both methods share the _Vendite list, so
' caricaFromDb must run first, and the path, type and backup properties must be set before
' writing. scaricaToFile empties the list when it ends, even on error, so a second call without a
' new load produces an empty file.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports Retail.Utilities.Generiche
Public Class Vendite
    Private _Vendite As New List(Of RigaVendita)
    Private _dl As String
    Private _pv As String

    Sub New(ByVal dl As String, ByVal pv As String)
        Try
            Me._dl = dl
            Me._pv = pv
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Filled from the procedure's output parameter only after a successful commit; when the
    ''' procedure returns no rows it keeps its previous value.
    ''' </summary>
    Private _ULTIMARIGASCONTRINIESPORTATA As Integer = 0
    Public ReadOnly Property _ULTIMARIGASCONTRINIESPORTATA_() As Integer
        Get
            Return Me._ULTIMARIGASCONTRINIESPORTATA
        End Get
    End Property

    Private _PERCORSO_FILE As String = String.Empty
    Public WriteOnly Property _PERCORSO_FILE_() As String
        Set(value As String)
            Me._PERCORSO_FILE = value
        End Set
    End Property

    ''' <summary>
    ''' Becomes True after a load that returned at least one row; no method in this class sets it
    ''' back to False.
    ''' </summary>
    Private _VenditeSN As Boolean = False
    Public ReadOnly Property _VenditeSN_() As Boolean
        Get
            Return Me._VenditeSN
        End Get
    End Property
    Private _BCKFILES As Boolean = False
    Public WriteOnly Property _BCKFILES_() As Boolean
        Set(value As Boolean)
            Me._BCKFILES = value
        End Set
    End Property

    Private _TIPOFILE As String = String.Empty
    Public WriteOnly Property _TIPOFILE_() As String
        Set(value As String)
            Me._TIPOFILE = value
        End Set
    End Property

    Private _PREF_BCK As String = String.Empty
    Public WriteOnly Property _PREF_BCK_() As String
        Set(value As String)
            Me._PREF_BCK = value
        End Set
    End Property
    Private _PERCORSO_BCK As String = String.Empty
    Public WriteOnly Property _PERCORSO_BCK_() As String
        Set(value As String)
            Me._PERCORSO_BCK = value
        End Set
    End Property
    Sub caricaFromDb()
        Dim cn As New SqlConnection
        Dim rsVendite As SqlClient.SqlDataReader = Nothing
        Dim ts As SqlTransaction = Nothing

        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            ' ReadUncommitted lets the procedure see rows other transactions have not committed
            ' yet; this transaction is committed only after @msg comes back empty.
            ts = cn.BeginTransaction(IsolationLevel.ReadUncommitted)
            ' PARAM(4) gives five slots, 0 to 4; the two output parameters are read back only
            ' after the reader is closed.
            Dim PARAM(4) As SqlParameter
            PARAM(0) = GestioneDB.GetPar_OUT("@ultimaRigaScontriniDaEsportare", 0, SqlDbType.Int)
            PARAM(1) = GestioneDB.GetPar_OUT("@msg", String.Empty, SqlDbType.VarChar, 4000)
            PARAM(2) = GestioneDB.GetPar__IN("@tipoExport", _VG_SMARTEDI_ENABLED_TYPE, SqlDbType.TinyInt)
            PARAM(3) = GestioneDB.GetPar__IN("@dl", _dl, SqlDbType.VarChar, 3)
            PARAM(4) = GestioneDB.GetPar__IN("@pv", _pv, SqlDbType.VarChar, 4)

            GestioneDB.FillReaderBySPInTransazione(cn, ts, "SP_SMARTEDI_MOVIMENTI", PARAM, rsVendite)
            ' Returning here still runs Finally, which releases the reader and the connection, but
            ' this path neither commits nor rolls back and reads no output values.
            If Not rsVendite.HasRows Then Return
            ' Drops rows left from an earlier load so the list holds only this result.
            If Me._Vendite.Count > 0 Then Me._Vendite.Clear()

            While rsVendite.Read()
                ' The _Idtn_ setter throws if the row's IDTN carries a dl or pv different from
                ' these, and that aborts the whole load through the Catch below.
                Dim rigaV As New RigaVendita(Me._dl, Me._pv)
                With rigaV
                    ._Idtn_ = rsVendite.Item("IDTN")
                    ._Ean_ = rsVendite.Item("EAN")
                    ._Uscita_ = rsVendite.Item("USCITA")
                    ._DataVendita_ = rsVendite.Item("DATAVENDITA")
                    ._IdTran_ = rsVendite.Item("IDTRAN")
                    ._PrzVen_ = rsVendite.Item("PRZVEN")
                    ._QtaVenduta_ = rsVendite.Item("QTAVENDUTA")
                    ._ProgressivoRiga_ = rsVendite.Item("UNIVOCOPROGRIGA")
                    ._Segno_ = rsVendite.Item("SEGNO")
                End With
                Me._Vendite.Add(rigaV)
            End While

            ' The reader must be closed before Commit, because the connection can't run the commit
            ' while a reader is open. SqlClient also fills output parameters only once the reader
            ' is closed, and PARAM(1) and PARAM(0) are read after this point.
            rsVendite.Close()
            ' A non-empty @msg is treated as a procedure error; the Catch then empties the list
            ' and rolls back the transaction.
            If PARAM(1).Value <> String.Empty Then Throw New Exception(PARAM(1).Value)
            ts.Commit()

            Me._ULTIMARIGASCONTRINIESPORTATA = PARAM(0).Value

            If Me._Vendite.Count > 0 Then Me._VenditeSN = True
        Catch exVendite As Exception
            ' Also reached on an IDTN mismatch or a conversion error. It closes the reader if
            ' still open, discards partial rows so a half load cannot be written, and rolls back
            ' before rethrowing.
            If Not IsNothing(rsVendite) Then rsVendite.Close()
            If Me._Vendite.Count > 0 Then Me._Vendite.Clear()
            If Not IsNothing(ts) Then ts.Rollback()
            Throw exVendite
        Finally
            ' Runs on success, on error and on the early return alike.
            If Not IsNothing(rsVendite) Then rsVendite.Dispose()
            Call GestioneDB.KillConn(cn)
        End Try
    End Sub

    Sub scaricaToFile()
        Try
            ' Only "txt", in any letter case, produces output. For other types nothing is written,
            ' but the backup copy below still runs when enabled.
            If Me._TIPOFILE.ToLower = "txt" Then
                ' False overwrites any existing file, and ASCII encoding turns any non-ASCII
                ' character into "?".
                Using sw As New StreamWriter(Me._PERCORSO_FILE, False, System.Text.Encoding.ASCII)
                    For Each riga As RigaVendita In Me._Vendite
                        With riga
                            ' Mode 2 appends the sign column; otherwise each line ends with the
                            ' row progressive.
                            If _VG_SMARTEDI_ENABLED_TYPE = 2 Then
                                ' Fields are joined with no separator, so each column's position
                                ' depends on the width RigaVendita gives every earlier field. The
                                ' row progressive is only trimmed, so in mode 2 the sign's
                                ' position shifts with it.
                                sw.WriteLine(._Dl_ & ._Pv_ & ._Idtn_ & ._Ean_ & ._Uscita_ & ._DataVendita_ & ._IdTran_ & ._PrzVen_ & ._QtaVenduta_ & ._ProgressivoRiga_ & ._Segno_)
                            Else
                                sw.WriteLine(._Dl_ & ._Pv_ & ._Idtn_ & ._Ean_ & ._Uscita_ & ._DataVendita_ & ._IdTran_ & ._PrzVen_ & ._QtaVenduta_ & ._ProgressivoRiga_)
                            End If
                        End With
                    Next
                End Using
            End If
            ' Overwrites an existing backup and copies whatever is at the file path, even when
            ' this call wrote nothing.
            If Me._BCKFILES Then System.IO.File.Copy(Me._PERCORSO_FILE, Me._PERCORSO_BCK, True)

        Catch exWF As Exception
            Throw exWF
        Finally
            ' Empties the list whether or not writing succeeded, so one load cannot be exported
            ' twice.
            If Me._Vendite.Count > 0 Then Me._Vendite.Clear()
        End Try
    End Sub

End Class
''' <summary>
''' One sales row whose setters normalize each column for the export line. _Dl_ and _Pv_ are
''' read-only and get values only when _Idtn_ is set.
''' </summary>
Public Class RigaVendita
    Sub New(ByVal dl As String, ByVal pv As String)
        Try
            Me._dlSettings = dl
            Me._pvSettings = pv
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private _dlSettings As String
    Private _pvSettings As String

    Private _Dl As String = String.Empty
    Public ReadOnly Property _Dl_() As String
        Get
            Return Me._Dl
        End Get
    End Property

    Private _Pv As String = String.Empty
    Public ReadOnly Property _Pv_() As String
        Get
            Return Me._Pv
        End Get
    End Property

    Private _Idtn As String = String.Empty
    Public Property _Idtn_() As String
        Get
            Return Me._Idtn
        End Get
        Set(ByVal value As String)
            ' Expects "dl|pv|code", e.g. "AB1|0042|567". Parts 0 and 1 must equal the settings,
            ' and part 1 must also be exactly 4 characters with no spaces. Because of that, a pv
            ' setting of any other length rejects every row. A value with fewer than three parts
            ' throws an IndexOutOfRangeException.
            Dim idtnSenzaSpazi As String = RTrim(value)

            Dim words As String() = idtnSenzaSpazi.Split(New Char() {"|"c})
            If Not Me._dlSettings = words(0) Then Throw New Exception("Dl del prodotto: " & value & " non presente nella Tabella SETTINGS")
            If Not Me._pvSettings = words(1) Then Throw New Exception("Pv del prodotto: " & value & " non presente nella Tabella SETTINGS")
            Me._Dl = operazioniSuFile.UniformaStringa(words(0), 3, True)
            If words(1).Length <> 4 OrElse words(1).Contains(" ") Then Throw New Exception("L'estrapolazione dal codveltadex ha restituito un codice PV non corretto. CodiceVeltadex : " & value)
            Me._Pv = words(1)
            ' Only the third part is kept as Idtn; the dl and pv parts go to their own fields.
            Me._Idtn = operazioniSuFile.UniformaStringaZeri(RTrim(words(2)), 12, False)
        End Set
    End Property

    Private _Ean As String = String.Empty
    Public Property _Ean_() As String
        Get
            Return Me._Ean
        End Get
        Set(ByVal value As String)
            Me._Ean = operazioniSuFile.UniformaStringa(RTrim(value), 13, True)
        End Set
    End Property

    Private _Uscita As String = String.Empty
    Public Property _Uscita_() As String
        Get
            Return Me._Uscita
        End Get
        Set(ByVal value As String)
            Me._Uscita = operazioniSuFile.UniformaStringa(RTrim(value), 5, True)
        End Set
    End Property

    Private _DataVendita As String = String.Empty
    Public Property _DataVendita_() As String
        Get
            Return Me._DataVendita
        End Get
        Set(ByVal value As String)
            Me._DataVendita = operazioniSuFile.UniformaStringa(RTrim(value), 14, True)
        End Set
    End Property

    Private _IdTran As String = String.Empty
    Public Property _IdTran_() As String
        Get
            Return Me._IdTran
        End Get
        Set(ByVal value As String)
            Me._IdTran = operazioniSuFile.UniformaStringa(RTrim(value), 11, True)
        End Set
    End Property

    Private _PrzVen As String = String.Empty
    Public Property _PrzVen_() As String
        Get
            Return Me._PrzVen
        End Get
        Set(ByVal value As String)
            ' Price goes through the Zeri helper with length 18, like the quantity and the Idtn.
            Me._PrzVen = operazioniSuFile.UniformaStringaZeri(RTrim(value), 18, False)
        End Set
    End Property

    Private _QtaVenduta As String = String.Empty
    Public Property _QtaVenduta_() As String
        Get
            Return Me._QtaVenduta
        End Get
        Set(ByVal value As String)
            Me._QtaVenduta = operazioniSuFile.UniformaStringaZeri(RTrim(value), 7, False)
        End Set
    End Property

    Private _Segno As String = String.Empty
    Public Property _Segno_() As String
        Get
            Return Me._Segno
        End Get
        Set(ByVal value As String)
            ' Stored exactly as given, unlike the other fields; it is written only when
            ' _VG_SMARTEDI_ENABLED_TYPE is 2.
            Me._Segno = value
        End Set
    End Property


    Private _ProgressivoRiga As String = String.Empty
    Public Property _ProgressivoRiga_() As String
        Get
            Return Me._ProgressivoRiga
        End Get
        Set(ByVal value As String)
            ' Only trimmed, so its length can vary from row to row in the output line.
            Me._ProgressivoRiga = RTrim(value)
        End Set
    End Property

End Class
