' Decodes XML event messages from the cash device and turns them into state on the form.
' CheckRecvComand loads the message, walks every element under BbxEventRequest in order, and
' dispatches on the element name. Results go into shared fields such as _deposito, _guidance,
' _statoDeviceNote, _statoDeviceCoin, _errCode, _errURL and _heartBeat, or are passed on to
' SetWarningLabel and SetEventInventory. GetDeviceStatusIDString turns the numeric status of a
' device event into the text stored in those fields. Any exception ends the current message and is
' only traced, so fields set by earlier events in the same message keep their new values.
Imports System.Xml

Partial Public Class B060_DispositivoGloryCashEVO
  Inherits Form


#Region " Messagi ricezione "

#Region "GESTIONE EVENTI CASSA"

  ' -----------------------------------------------------------------------------
  ' PURPOSE: Controllo Comandi Ricevuti
  '
  '  PARAMS:
  '     - INPUT:
  '           - parsObj As Object
  '
  '     - OUTPUT:
  '           
  ' RETURNS:
  '
  '   NOTES:
  '
  Private Sub CheckRecvComand(ByVal parsObj As Object)

    ' parsObj must hold a CheckRecvComand_THREADED_Par; the implicit cast at the start of the Try
    ' throws for any other type, and the outer Catch only traces it.
    Dim xmlDoc As XmlDocument
    Dim root, rootItem As XmlNode
    Dim rootItems As XmlNodeList
    Dim reqName As String

    Dim pars As CheckRecvComand_THREADED_Par

    Dim xmlNode, xmlNodeAmount, xmlNodeError, xmlNodeSeqNo, xmlNodeUser As XmlNode
    Dim user, userStatus As String

    Dim cmd As String

    Try

      pars = parsObj

      ' result is set to -1000 here and is not changed again anywhere in this method.
      pars.result = -1000

      cmd = pars.stringaComando

      ' Visualizzo i messaggi ricevuti.se richiesto
      If Libreria_Impostazioni._VG_GLORYCashEVO_TraceCMD Then
        ' The prefix "<BbxEventRequest><HeartBeatEvent>" is exactly 33 characters, so only
        ' messages that start with precisely that text are kept out of the trace; a heartbeat with
        ' attributes or whitespace before the event tag would still be logged.
        If Mid(cmd, 1, 33) <> "<BbxEventRequest><HeartBeatEvent>" Then
          Call TraceApp(TraceEventType.Information, 0, "CMD: " + cmd)
        End If
      End If
      xmlDoc = New XmlDocument
      ' Malformed XML makes LoadXml throw, so no event from that message is applied.
      xmlDoc.LoadXml(cmd)

      ' One message can carry several events, and each child element is handled in document order;
      ' a root other than BbxEventRequest yields an empty list and nothing happens.
      rootItems = xmlDoc.SelectNodes("/BbxEventRequest/*")

      For Each rootItem In rootItems
        reqName = rootItem.Name
        Select Case reqName
          Case "StatusChangeEvent"

            Dim guidance As String

            guidance = ""
            ' SelectSingleNode returns Nothing for an absent child, so Status and User must be
            ' present: reading InnerText on Nothing throws and the outer Catch ends the whole
            ' message.
            xmlNode = rootItem.SelectSingleNode("./Status")
            xmlNodeAmount = rootItem.SelectSingleNode("./Amount")
            xmlNodeError = rootItem.SelectSingleNode("./Error")
            xmlNodeUser = rootItem.SelectSingleNode("./User")
            xmlNodeSeqNo = rootItem.SelectSingleNode("./SeqNo")

            user = xmlNodeUser.InnerText

            ' Amount is read only for these three status codes and is in hundredths, for example
            ' "1250" becomes 1250 / 100 = 12.5; any other status leaves _deposito at its previous
            ' value.
            If CLng(xmlNode.InnerText) = B060_DispositivoGloryCashEVO.STATUS_CODE_DEPOSIT_WAIT _
              Or CLng(xmlNode.InnerText) = B060_DispositivoGloryCashEVO.STATUS_CODE_DEPOSIT_COUNTING _
              Or CLng(xmlNode.InnerText) = B060_DispositivoGloryCashEVO.STATUS_CODE_CALCREPLENISH Then

              Dim amount As Double

              amount = CLng(xmlNodeAmount.InnerText) / 100

              _deposito = amount

            ElseIf CLng(xmlNode.InnerText) = B060_DispositivoGloryCashEVO.STATUS_CODE_DISPENSE Then


            End If

            userStatus = "Unknown"
            ' The array index is the status code itself: there are 22 entries, so codes 0 to 21
            ' are mapped, for example status 3 gives "DEPOSIT WAIT".
            Dim guidanceArray As String() = { _
             "INIT", _
             "IDLE", _
             "CHANGE", _
             "DEPOSIT WAIT", _
             "DEPOSIT COUNTING", _
             "DISPENSE", _
             "WAIT REMOVING REJECTS", _
             "WAIT REMOVING DISPENSE", _
             "RESET", _
             "DEPOSIT CANCEL", _
             "CALCULATING AMOUNT", _
             "CASH IN CANCEL", _
             "COLLECTING", _
             "ERROR", _
             "DOWNLOADING FARMWARE", _
             "READING LOGS", _
             "WAIT REPLENISH", _
             "CALCULATING REPLENISH AMOUNT", _
             "UNLOCKING", _
             "WAITING INVENTORY", _
             "FIXED DEPOSIT AMOUNT", _
             "FIXED DISPENSE AMOUNT"}
            ' The range guard keeps the array lookup in bounds; a negative code or one of 22 and
            ' above leaves userStatus as "Unknown", and that value is still written to _guidance.
            Select Case CLng(xmlNode.InnerText)
              Case 0 To guidanceArray.Length - 1
                userStatus = guidanceArray(CLng(xmlNode.InnerText))
            End Select

            _guidance = userStatus

          Case "GlyCashierEvent"
            Dim xmlNodeChild As XmlNode
            Dim xmlNodeUser1 As XmlNode
            Dim xmlNodePosition As XmlNode
            Dim xmlNodeStatusID As XmlNode
            Dim xmlNodeStatusString As Object
            Dim positionIDStr As Object
            Dim statusString As String
            Dim devid, sUserID As String
            Dim strError As String

            strError = ""
            ' The devid and user attributes are required: GetNamedItem returns Nothing when one is
            ' missing, and the InnerText access then throws.
            devid = rootItem.Attributes.GetNamedItem("devid").InnerText
            sUserID = rootItem.Attributes.GetNamedItem("user").InnerText
            xmlNodeChild = rootItem.FirstChild

            ' Only the first child of the event element is examined, and its element name selects
            ' the case; in every case below, devid decides whether the text goes to
            ' _statoDeviceNote or to _statoDeviceCoin, and any other devid changes neither field.
            statusString = xmlNodeChild.Name
            Select Case statusString
              Case "eventWaitForRemoving"
                xmlNodePosition = xmlNodeChild.FirstChild
                positionIDStr = GetDevicePositionIDString(xmlNodePosition.InnerText)

                Select Case devid
                  Case DEVID_RBW100.ToString
                    _statoDeviceNote = "WaitForRemoving " & positionIDStr
                  Case DEVID_RCW100.ToString
                    _statoDeviceCoin = "WaitForRemoving " & positionIDStr
                End Select

              Case "eventRemoved"
                xmlNodePosition = xmlNodeChild.FirstChild
                positionIDStr = GetDevicePositionIDString(xmlNodePosition.InnerText)
                ' This inner Try swallows errors from this case only, so a failure while updating
                ' the fields does not reach the outer trace and does not stop the other events in
                ' the message.
                Try
                  Select Case devid
                    Case DEVID_RBW100.ToString
                      ' For the RBW100 device, only position text "21" after trimming updates the
                      ' status and sets _cassettoBanconoteRimosso; removal at any other position
                      ' on that device is ignored.
                      If xmlNodePosition.InnerText.Trim = "21" Then
                        _statoDeviceNote = "Removed " & positionIDStr
                        _cassettoBanconoteRimosso = True
                      End If
                    Case DEVID_RCW100.ToString
                      _statoDeviceCoin = "Removed " & positionIDStr
                  End Select
                Catch ex As Exception
                End Try

              Case "eventStatusChange"
                xmlNodeStatusID = xmlNodeChild.FirstChild
                ' The InnerText string is converted implicitly to Long for the call; non-numeric
                ' text throws and ends the message through the outer Catch.
                xmlNodeStatusString = GetDeviceStatusIDString(xmlNodeStatusID.InnerText)
                Select Case devid
                  Case DEVID_RBW100.ToString
                    _statoDeviceNote = "StatusChange " & xmlNodeStatusString
                  Case DEVID_RCW100.ToString
                    _statoDeviceCoin = "StatusChange " & xmlNodeStatusString
                End Select

              Case "eventEmpty"
                xmlNodePosition = xmlNodeChild.FirstChild
                positionIDStr = GetDevicePositionIDString(xmlNodePosition.InnerText)
                Select Case devid
                  Case DEVID_RBW100.ToString
                    _statoDeviceNote = "Empty " & positionIDStr
                  Case DEVID_RCW100.ToString
                    _statoDeviceCoin = "Empty " & positionIDStr
                End Select

              Case "eventLow"
                xmlNodePosition = xmlNodeChild.FirstChild
                positionIDStr = GetDevicePositionIDString(xmlNodePosition.InnerText)
                Select Case devid
                  Case DEVID_RBW100.ToString
                    _statoDeviceNote = "Near Empty " & positionIDStr
                  Case DEVID_RCW100.ToString
                    _statoDeviceCoin = "Near Empty " & positionIDStr
                End Select

              Case "eventExist"
                xmlNodePosition = xmlNodeChild.FirstChild
                positionIDStr = GetDevicePositionIDString(xmlNodePosition.InnerText)
                Select Case devid
                  Case DEVID_RBW100.ToString
                    _statoDeviceNote = "Exist " & positionIDStr
                  Case DEVID_RCW100.ToString
                    _statoDeviceCoin = "Exist " & positionIDStr
                End Select

              Case "eventHigh"
                xmlNodePosition = xmlNodeChild.FirstChild
                positionIDStr = GetDevicePositionIDString(xmlNodePosition.InnerText)
                Select Case devid
                  Case DEVID_RBW100.ToString
                    _statoDeviceNote = "High " & positionIDStr
                  Case DEVID_RCW100.ToString
                    _statoDeviceCoin = "High " & positionIDStr
                End Select

              Case "eventFull"
                xmlNodePosition = xmlNodeChild.FirstChild
                positionIDStr = GetDevicePositionIDString(xmlNodePosition.InnerText)
                Select Case devid
                  Case DEVID_RBW100.ToString
                    _statoDeviceNote = "Full " & positionIDStr
                  Case DEVID_RCW100.ToString
                    _statoDeviceCoin = "Full " & positionIDStr
                End Select

              Case "eventMissing"
                xmlNodePosition = xmlNodeChild.FirstChild
                positionIDStr = GetDevicePositionIDString(xmlNodePosition.InnerText)
                Select Case devid
                  Case DEVID_RBW100.ToString
                    _statoDeviceNote = "Missing " & positionIDStr
                  Case DEVID_RCW100.ToString
                    _statoDeviceCoin = "Missing " & positionIDStr
                End Select

              ' Visual Basic Case blocks do not fall through, so these empty cases do nothing;
              ' they only keep these events out of the Case Else trace.
              Case "eventDepositCountChange"
              Case "eventReplenishCountChange"
              Case "eventError"
                'Error
                '<error id="60" url="http://192.168.65.91:8891/RBW100/iw_deviceerrorinfo.htm">RBW100 limit of logs(59) was reached.<message>RBW100 limit of logs(59) was reached.</error>

                Dim xmlNodeErrorID As XmlNode
                Dim errNo, errDescr As String
                Dim zi, tot As Integer

                xmlNodeErrorID = xmlNodeChild.FirstChild
                xmlNodeUser1 = xmlNodeErrorID.NextSibling

                Select Case devid
                  Case DEVID_RBW100.ToString
                    _statoDeviceNote = "Error " & xmlNodeErrorID.InnerText
                  Case DEVID_RCW100.ToString
                    _statoDeviceCoin = "Error " & xmlNodeErrorID.InnerText
                End Select

                ' The id is converted to upper-case hex and left-padded with zeros to four digits,
                ' for example 60 becomes "3C" and then "003C"; values needing more than four hex
                ' digits make tot zero or negative, so they are kept unpadded.
                errNo = Hex(CInt(xmlNodeErrorID.InnerText))
                tot = 4 - errNo.Length
                For zi = 1 To tot
                  errNo = "0" & errNo
                Next

                ' _errCode and _errURL are updated together only when the URL text is not empty,
                ' so the pair always comes from the same event; otherwise both keep their earlier
                ' values.
                If Not String.IsNullOrEmpty(xmlNodeUser1.InnerText) Then
                  _errCode = errNo
                  _errURL = xmlNodeUser1.InnerText
                End If

              Case "eventCassetteInserted"
                xmlNodePosition = xmlNodeChild.FirstChild

                Select Case devid
                  Case DEVID_RBW100.ToString
                    ' Unlike the other position events, the raw position text is used here without
                    ' going through GetDevicePositionIDString.
                    _statoDeviceNote = "CassetteInserted " & xmlNodePosition.InnerText
                  Case DEVID_RCW100.ToString
                    _statoDeviceCoin = "CassetteInserted " & xmlNodePosition.InnerText
                End Select

              ' These three events are also consumed with no action, for the same reason as the
              ' empty cases above.
              Case "eventPowerOffOnRequest"
              Case "eventDownloadProgress"
              Case "eventLogreadProgress"
              Case "eventRequireVerifyDenomination"
                Dim xmlNodeDenominations, xmlNodeDenom As XmlNode 'evento
                Dim xmlElemDenom As XmlElement 'singola denominazione
                Dim zi As Integer
                Dim fv As String

                xmlNodeDenominations = xmlNodeChild.FirstChild
                ' Warning code 3 is sent once with an empty value, then code 1 once for each
                ' denomination child with its fv attribute; XmlElement.GetAttribute gives an empty
                ' string when fv is missing.
                SetWarningLabel(3, devid, "")
                For zi = 0 To xmlNodeDenominations.ChildNodes.Count - 1
                  ' Each child is assigned to an XmlElement, so a non-element child such as a
                  ' comment node makes the cast throw.
                  xmlElemDenom = xmlNodeDenominations.ChildNodes.Item(zi)
                  fv = xmlElemDenom.GetAttribute("fv")
                  SetWarningLabel(1, devid, fv)
                Next

              ' Each verification event maps to a fixed warning code: collection container 2, mix
              ' stacker 5, exact denomination 3, exact collection container 4, exact mix stacker
              ' 6.
              Case "eventRequireVerifyCollectionContainer"
                SetWarningLabel(2, devid, "")

              Case "eventRequireVerifyMixStacker"
                SetWarningLabel(5, devid, "")

              Case "eventExactDenomination"
                SetWarningLabel(3, devid, "")

              Case "eventExactCollectionContainer"
                SetWarningLabel(4, devid, "")

              Case "eventExactMixStacker"
                SetWarningLabel(6, devid, "")

              Case "eventWaitForOpening"
                ' Variables declared with Dim inside a Case block are scoped to that block, which
                ' is why the same names can be declared again in the following cases.
                Dim xmlNodeDenom As XmlNode 'evento
                Dim doorID As Object

                xmlNodeDenom = xmlNodeChild.FirstChild
                doorID = Me.GetDoorIDString(xmlNodeDenom.InnerText)
                Select Case devid
                  Case DEVID_RBW100.ToString
                    _statoDeviceNote = "WaitForOpening " & doorID
                  Case DEVID_RCW100.ToString
                    _statoDeviceCoin = "WaitForOpening " & doorID
                End Select

              Case "eventOpened"
                Dim xmlNodeDoor As XmlNode 'evento
                Dim doorID As Object

                xmlNodeDoor = xmlNodeChild.FirstChild
                doorID = Me.GetDoorIDString(xmlNodeDoor.InnerText)
                Select Case devid
                  Case DEVID_RBW100.ToString
                    _statoDeviceNote = "Opened " & doorID
                  Case DEVID_RCW100.ToString
                    _statoDeviceCoin = "Opened " & doorID
                End Select

              Case "eventClosed"
                Dim xmlNodeDoor As XmlNode 'evento
                Dim doorID As Object

                xmlNodeDoor = xmlNodeChild.FirstChild
                doorID = Me.GetDoorIDString(xmlNodeDoor.InnerText)
                Select Case devid
                  Case DEVID_RBW100.ToString
                    _statoDeviceNote = "Closed " & doorID
                  Case DEVID_RCW100.ToString
                    _statoDeviceCoin = "Closed " & doorID
                End Select

              Case "eventLocked"
                Dim xmlNodeDoor As XmlNode 'evento
                Dim doorID As Object

                xmlNodeDoor = xmlNodeChild.FirstChild
                doorID = Me.GetDoorIDString(xmlNodeDoor.InnerText)
                Select Case devid
                  Case DEVID_RBW100.ToString
                    _statoDeviceNote = "Locked " & doorID
                  Case DEVID_RCW100.ToString
                    _statoDeviceCoin = "Locked " & doorID
                End Select

              Case "eventWaitForInsertion"
                Dim xmlNodeDenom As XmlNode 'evento
                Dim posizioneID As Object

                xmlNodeDenom = xmlNodeChild.FirstChild
                posizioneID = Me.GetDevicePositionIDString(xmlNodeDenom.InnerText)
                Select Case devid
                  Case DEVID_RBW100.ToString
                    _statoDeviceNote = "WaitForInsertion " & posizioneID
                  Case DEVID_RCW100.ToString
                    _statoDeviceCoin = "WaitForInsertion " & posizioneID
                End Select

              Case Else
                ' The message joins reqName and statusString, so the log shows both the outer
                ' event name and the child event name that was not recognised.
                TraceApp(TraceEventType.Critical Or TraceEventType.Error, 0, "subEVENTO NON GESTITO" & reqName & " - " & statusString)
            End Select

          ' The whole InventoryResponse element is handed to SetEventInventory unparsed, with the
          ' layout shown in the sample above.
          Case "InventoryResponse"

            '<BbxEventRequest><InventoryResponse result="OK" devid="3042" user="1">
            '<BanknoteEscrowCounts>
            '<ModelDenom v="40"/><ModelDenom v="20"/><ModelDenom v="10"/><ModelDenom v="10"/>
            '</BanknoteEscrowCounts>
            '<BanknoteSlotCounts/>
            '<BanknoteCassetteCounts>
            '<CassetteCounts cur="EUR"><ModelDenom v="20"/><ModelCount v="0000"/></CassetteCounts>
            '</BanknoteCassetteCounts>
            '<CoinEscrowCounts/><CoinSlotCounts/>
            '<CoinCassetteCounts>
            '<CassetteCounts cur="EUR"><ModelDenom v="50"/><ModelCount v="3504"/>
            '</CassetteCounts>
            '</CoinCassetteCounts>
            '</InventoryResponse>
            '</BbxEventRequest>

            SetEventInventory(rootItem)

          Case "HeartBeatEvent"

            ' Only the local receive time is recorded; the content of the heartbeat element is not
            ' read.
            _heartBeat = "HEARTBEAT " & Format(Now, "dd/MM/yyyy HH:mm:ss")

          Case "RegisterEventResponse"

            ' This response is logged with the same text as an unknown event name.
            TraceApp(TraceEventType.Critical Or TraceEventType.Error, 0, "EVENTO NON GESTITO " & reqName)

          Case Else
            TraceApp(TraceEventType.Critical Or TraceEventType.Error, 0, "EVENTO NON GESTITO " & reqName)
        End Select ' Select Case reqName 

      Next

    Catch ex As Exception
      ' Only the exception message is traced, and the remaining events of the same message are
      ' skipped.
      TraceApp(TraceEventType.Critical Or TraceEventType.Error, 0, "CheckRecvComand _ Error: " & ex.Message)

    End Try 'Try

  End Sub 'CheckRecvComand

  ' -----------------------------------------------------------------------------
  ' PURPOSE: Descrizione dello stato del dispositivo
  '
  '  PARAMS:
  '     - INPUT:
  '           - strID As Long
  '
  '     - OUTPUT:
  '           
  ' RETURNS:
  '     - String
  '
  '   NOTES:
  '
  Private Function GetDeviceStatusIDString(ByVal strID As Long) As String
    ' Description
    ' Returns the status code of the device.
    '	STATUS_CODE_INTERNAL_ERROR 
    '	STATUS_CODE_IDLE
    '	STATUS_CODE_COUNTING
    '	STATUS_CODE_USING_OWN
    '	STATUS_CODE_BUSY
    '	STATUS_CODE_ERROR
    '	STATUS_CODE_ERROR_COMMUNICATION
    '	STATUS_CODE_DLL_INITIALIZE_BUSY

    Dim res As String

    ' Codes 0 to 7 map to fixed names; any other value gives "Unknown:" followed by the number,
    ' for example 9 gives "Unknown:9".
    Select Case strID

      Case 0
        res = "STATUS_INTERNAL_ERROR"
      Case 1
        res = "STATUS_IDLE"
      Case 2
        res = "STATUS_COUNTING"
      Case 3
        res = "STATUS_USING_OWN"
      Case 4
        res = "STATUS_BUSY"
      Case 5
        res = "STATUS_ERROR"
      Case 6
        res = "STATUS_ERROR_COMMUNICATION"
      Case 7
        res = "STATUS_DLL_INITIALIZE_BUSY"
      Case Else
        res = "Unknown:" + strID.ToString

    End Select


    Return res

  End Function 'GetDeviceStatusIDString


#End Region 'GESTIONE EVENTI CASSA

#End Region ' Messagi ricezione

End Class 'B060_DispositivoGloryCashEVO
