' Turns an inventory XML node into an InventoryResponseType object graph and hands the result to
' SetInventory. SetEventInventory first moves itself onto the form's UI thread, then reads Id,
' SeqNo and User, the Cash elements with their Denomination children, and the CashUnits/CashUnit
' elements with their own Denomination children. Each level fills a fixed-size array, using a
' counter that starts at zero for every parent. Any parsing failure is caught and written to the
' trace through TraceApp, and in that case SetInventory is not called.
Imports System.Drawing
Imports System.Data.SqlClient
Partial Public Class B060_DispositivoGloryCashEVO
    Inherits System.Windows.Forms.Form



#Region "Eventos"

#Region "SetEventInventory"
    Public Sub SetEventInventory(ByVal node As System.Xml.XmlNode)
        ' When called from another thread, the method calls itself again on the form's thread
        ' through the callback delegate. Invoke blocks the calling thread until that run finishes.
        If Me.InvokeRequired Then
            Dim _delegate As New SetEventInventoryCallback(AddressOf SetEventInventory)
            Me.Invoke(_delegate, New Object() {node})
        Else
            Try
                ' SelectSingleNode returns Nothing for a missing child, so reading InnerText then
                ' throws. Control jumps to the Catch block and the whole inventory is dropped.
                Dim _inventory As New com.glory.fcc.service.InventoryResponseType
                _inventory.Id = node.SelectSingleNode("./Id").InnerText
                _inventory.SeqNo = node.SelectSingleNode("./SeqNo").InnerText
                _inventory.User = node.SelectSingleNode("./User").InnerText

                Dim nodesCash As System.Xml.XmlNodeList = node.SelectNodes("./Cash")
                Dim cash As System.Xml.XmlNode
                Dim c As Integer = 0
                ' An upper bound of Count - 1 sizes the array exactly. For example, three Cash
                ' nodes give arrayCash(2) with slots 0 to 2 filled as c goes 0, 1, 2. Zero nodes
                ' give bound -1, which is an empty array.
                Dim arrayCash(nodesCash.Count - 1) As com.glory.fcc.service.CashType
                For Each cash In nodesCash
                    Dim _cash As New com.glory.fcc.service.CashType
                    _cash.type = cash.Attributes("type").InnerText

                    Dim _nodesDenomination As System.Xml.XmlNodeList = cash.SelectNodes("./Denomination")
                    Dim _denomination As System.Xml.XmlNode
                    Dim i As Integer = 0
                    ' i restarts at 0 for each Cash element, so each Cash gets its own
                    ' Denomination array.
                    Dim _arrayDenomination(_nodesDenomination.Count - 1) As com.glory.fcc.service.DenominationType
                    For Each _denomination In _nodesDenomination
                        Dim d As New com.glory.fcc.service.DenominationType
                        d.cc = _denomination.Attributes("cc").InnerText
                        d.fv = _denomination.Attributes("fv").InnerText
                        d.rev = _denomination.Attributes("rev").InnerText
                        d.devid = _denomination.Attributes("devid").InnerText
                        ' cc, fv, rev and devid are attributes, while Piece and Status are child
                        ' elements. A missing attribute also ends in the Catch block, because
                        ' Attributes returns Nothing for it.
                        d.Piece = _denomination.SelectSingleNode("./Piece").InnerText
                        d.Status = _denomination.SelectSingleNode("./Status").InnerText
                        _arrayDenomination(i) = d
                        i += 1
                    Next
                    _cash.Denomination = _arrayDenomination
                    arrayCash(c) = _cash
                    c += 1
                Next
                _inventory.Cash = arrayCash

                ' CashUnits are parsed the same way, one level deeper: each CashUnits holds
                ' CashUnit entries, and each CashUnit holds Denomination entries.
                Dim nodesCashUnits As System.Xml.XmlNodeList = node.SelectNodes("./CashUnits")
                Dim cashUnits As System.Xml.XmlNode
                Dim cu As Integer = 0
                Dim arrayCashUnits(nodesCashUnits.Count - 1) As com.glory.fcc.service.CashUnitsType
                For Each cashUnits In nodesCashUnits
                    Dim _cashUnits As New com.glory.fcc.service.CashUnitsType
                    _cashUnits.devid = cashUnits.Attributes("devid").InnerText


                    Dim nodesCashUnit As System.Xml.XmlNodeList = cashUnits.SelectNodes("./CashUnit")
                    Dim cashUnit As System.Xml.XmlNode
                    Dim c2 As Integer = 0
                    ' c2 and the inner i restart at zero for each parent, so every array is
                    ' indexed from 0 to its own Count - 1.
                    Dim arrayCashUnit(nodesCashUnit.Count - 1) As com.glory.fcc.service.CashUnitType
                    For Each cashUnit In nodesCashUnit
                        Dim _cashUnit As New com.glory.fcc.service.CashUnitType
                        _cashUnit.unitno = cashUnit.Attributes("unitno").InnerText
                        _cashUnit.st = cashUnit.Attributes("st").InnerText
                        _cashUnit.nf = cashUnit.Attributes("nf").InnerText
                        _cashUnit.ne = cashUnit.Attributes("ne").InnerText
                        _cashUnit.max = cashUnit.Attributes("max").InnerText

                        Dim _nodesDenomination As System.Xml.XmlNodeList = cashUnit.SelectNodes("./Denomination")
                        Dim _denomination As System.Xml.XmlNode
                        Dim i As Integer = 0
                        Dim _arrayDenomination(_nodesDenomination.Count - 1) As com.glory.fcc.service.DenominationType
                        For Each _denomination In _nodesDenomination
                            Dim d As New com.glory.fcc.service.DenominationType
                            d.cc = _denomination.Attributes("cc").InnerText
                            d.fv = _denomination.Attributes("fv").InnerText
                            d.rev = _denomination.Attributes("rev").InnerText
                            d.devid = _denomination.Attributes("devid").InnerText
                            d.Piece = _denomination.SelectSingleNode("./Piece").InnerText
                            d.Status = _denomination.SelectSingleNode("./Status").InnerText
                            _arrayDenomination(i) = d
                            i += 1
                        Next
                        _cashUnit.Denomination = _arrayDenomination
                        arrayCashUnit(c2) = _cashUnit
                        c2 += 1
                    Next
                    _cashUnits.CashUnit = arrayCashUnit
                    arrayCashUnits(cu) = _cashUnits
                    cu += 1
                Next
                _inventory.CashUnits = arrayCashUnits

                ' This call is reached only after every section has parsed, so SetInventory never
                ' receives a partly built inventory.
                SetInventory(_inventory)
            Catch ex As Exception
                ' The exception is logged and not rethrown, so a caller waiting on Invoke gets no
                ' error back.
                TraceApp(CType(15, TraceEventType), 1, "SetEventInventory - General Error " & ex.Message.ToString & " Inner Exception: " & If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ""))
            End Try
        End If
    End Sub


#End Region


#End Region

End Class
