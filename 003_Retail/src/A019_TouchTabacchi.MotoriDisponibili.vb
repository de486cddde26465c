' Rebuilds the shared list of available dispenser motors by querying up to four GMV controllers
' and one IXVEREN dispenser. Each device is queried only when its flag is set and its configured
' address is not blank. Results are merged into READYMotors for the local addresses, or into
' READYMotors_REMOTE when the remote addresses are used, so the two lists are refreshed
' independently. Each device call has its own Try, so a failing device shows a message while the
' remaining devices are still queried.
Imports System.Drawing.Drawing2D
Imports System.ServiceModel
Imports Newtonsoft.Json
Imports Retail.Tortavio

Partial Public Class A019_TouchTabacchi
    Inherits UserControl
#Region "variables"


#End Region

#Region "Subs"
    ''' <summary>
    ''' soloNonVuoti is passed unchanged to every GET_MOTORS call. IP_1 to IP_5 enable the five
    ''' device slots one by one, and REMOTE chooses both the address set and the list that receives
    ''' the results.
    ''' </summary>
    Shared Sub REFRESH_AVAILABLE_MOTORS(ByVal soloNonVuoti As Boolean, ByVal IP_1 As Boolean, ByVal IP_2 As Boolean, ByVal IP_3 As Boolean, ByVal IP_4 As Boolean, ByVal IP_5 As Boolean, Optional ByVal REMOTE As Boolean = False)
        Try


            ' Addresses are read from the settings on every call, so a changed address is used on
            ' the next refresh without any other reset.
            Dim ipGmv As String = Libreria_Impostazioni._VG_GMVENDING_DEVICE_IP
            Dim ipGmv_2 As String = Libreria_Impostazioni._VG_GMVENDING_DEVICE_IP_2
            Dim ipGmv_3 As String = Libreria_Impostazioni._VG_GMVENDING_DEVICE_IP_3
            Dim ipGmv_4 As String = Libreria_Impostazioni._VG_GMVENDING_DEVICE_IP_4
            Dim ipIxveren As String = Libreria_Impostazioni._VG_IXVEREN_DEVICE_IP

            ' All five addresses are replaced together, while the IP flags still select the same
            ' slots; a blank remote address disables that slot even when its flag is set.
            If REMOTE = True Then
                ipGmv = Libreria_Impostazioni._VG_GMVENDING_DEVICE_IP_REMOTE
                ipGmv_2 = Libreria_Impostazioni._VG_GMVENDING_DEVICE_IP_2_REMOTE
                ipGmv_3 = Libreria_Impostazioni._VG_GMVENDING_DEVICE_IP_3_REMOTE
                ipGmv_4 = Libreria_Impostazioni._VG_GMVENDING_DEVICE_IP_4_REMOTE
                ipIxveren = Libreria_Impostazioni._VG_IXVEREN_DEVICE_IP_REMOTE



            End If

            If REMOTE = False Then
                ' The list is cleared to Nothing, not to an empty list. If every device is
                ' disabled, blank or failing, it stays Nothing, and readers must allow for that.
                READYMotors = Nothing
                Try
                    If IP_1 AndAlso ipGmv.Trim <> "" Then
                        ' The first slot assigns the returned list rather than appending, because
                        ' nothing has been collected yet at this point.
                        READYMotors = GMV_Lib_byTortavio.GET_MOTORS(ipGmv, soloNonVuoti, 0)
                    End If

                Catch ex As Exception

                    ' The device label prefixes the message so the failing controller can be
                    ' identified. Execution then continues with the next slot.
                    Msg.Info("GMV_1 " & ex.Message, True, 0)

                End Try

                Try
                    If IP_2 AndAlso ipGmv_2.Trim <> "" Then
                        ' The Nothing check is needed because earlier slots may have been skipped
                        ' or may have thrown. For example, with IP_1 False and IP_2 True, the list
                        ' is still Nothing here, so it is assigned from GMV_2. Calling AddRange on
                        ' Nothing would throw, and this device's motors would be lost to the
                        ' Catch.
                        If Not IsNothing(READYMotors) Then
                            ' Each slot passes its own third argument, rising by 1000 per device
                            ' (0, 1000, 2000, 3000, 4000), so keep these values distinct when
                            ' adding a device.
                            READYMotors.AddRange(GMV_Lib_byTortavio.GET_MOTORS(ipGmv_2, soloNonVuoti, 1000))
                        Else
                            READYMotors = GMV_Lib_byTortavio.GET_MOTORS(ipGmv_2, soloNonVuoti, 1000)
                        End If
                    End If

                Catch ex As Exception

                    Msg.Info("GMV_2 " & ex.Message, True, 0)

                End Try
                Try
                    If IP_3 AndAlso ipGmv_3.Trim <> "" Then
                        If Not IsNothing(READYMotors) Then
                            READYMotors.AddRange(GMV_Lib_byTortavio.GET_MOTORS(ipGmv_3, soloNonVuoti, 2000))
                        Else
                            READYMotors = GMV_Lib_byTortavio.GET_MOTORS(ipGmv_3, soloNonVuoti, 2000)
                        End If
                    End If
                Catch ex As Exception

                    Msg.Info("GMV_3 " & ex.Message, True, 0)

                End Try
                Try
                    If IP_4 AndAlso ipGmv_4.Trim <> "" Then
                        If Not IsNothing(READYMotors) Then
                            READYMotors.AddRange(GMV_Lib_byTortavio.GET_MOTORS(ipGmv_4, soloNonVuoti, 3000))
                        Else
                            READYMotors = GMV_Lib_byTortavio.GET_MOTORS(ipGmv_4, soloNonVuoti, 3000)
                        End If
                    End If
                Catch ex As Exception

                    Msg.Info("GMV_4 " & ex.Message, True, 0)

                End Try
                Try


                    ' IP_5 selects the IXVEREN dispenser, which is queried through a different
                    ' library from the four GMV controllers.
                    If IP_5 AndAlso ipIxveren.Trim <> "" Then

                        If Not IsNothing(READYMotors) Then
                            ' The IXVEREN slot follows the same append-or-assign pattern as the
                            ' GMV slots, using 4000.
                            READYMotors.AddRange(IXVEREN_Lib_byTortavio.GET_MOTORS(ipIxveren, soloNonVuoti, 4000))
                        Else
                            READYMotors = IXVEREN_Lib_byTortavio.GET_MOTORS(ipIxveren, soloNonVuoti, 4000)
                        End If

                    End If


                Catch ex As Exception

                    Msg.Info("IXVEREN1 " & ex.Message, True, 0)

                End Try


            Else
                ' This branch mirrors the local one step for step but writes only
                ' READYMotors_REMOTE, so READYMotors keeps its previous contents during a remote
                ' refresh.
                READYMotors_REMOTE = Nothing
                Try
                    If IP_1 AndAlso ipGmv.Trim <> "" Then
                        READYMotors_REMOTE = GMV_Lib_byTortavio.GET_MOTORS(ipGmv, soloNonVuoti, 0)
                    End If

                Catch ex As Exception

                    Msg.Info("GMV_1 " & ex.Message, True, 0)

                End Try

                Try
                    If IP_2 AndAlso ipGmv_2.Trim <> "" Then
                        If Not IsNothing(READYMotors_REMOTE) Then
                            READYMotors_REMOTE.AddRange(GMV_Lib_byTortavio.GET_MOTORS(ipGmv_2, soloNonVuoti, 1000))
                        Else
                            READYMotors_REMOTE = GMV_Lib_byTortavio.GET_MOTORS(ipGmv_2, soloNonVuoti, 1000)
                        End If
                    End If

                Catch ex As Exception

                    Msg.Info("GMV_2 " & ex.Message, True, 0)

                End Try
                Try
                    If IP_3 AndAlso ipGmv_3.Trim <> "" Then
                        If Not IsNothing(READYMotors_REMOTE) Then
                            READYMotors_REMOTE.AddRange(GMV_Lib_byTortavio.GET_MOTORS(ipGmv_3, soloNonVuoti, 2000))
                        Else
                            READYMotors_REMOTE = GMV_Lib_byTortavio.GET_MOTORS(ipGmv_3, soloNonVuoti, 2000)
                        End If
                    End If
                Catch ex As Exception

                    Msg.Info("GMV_3 " & ex.Message, True, 0)

                End Try
                Try
                    If IP_4 AndAlso ipGmv_4.Trim <> "" Then
                        If Not IsNothing(READYMotors_REMOTE) Then
                            READYMotors_REMOTE.AddRange(GMV_Lib_byTortavio.GET_MOTORS(ipGmv_4, soloNonVuoti, 3000))
                        Else
                            READYMotors_REMOTE = GMV_Lib_byTortavio.GET_MOTORS(ipGmv_4, soloNonVuoti, 3000)
                        End If
                    End If
                Catch ex As Exception

                    Msg.Info("GMV_4 " & ex.Message, True, 0)

                End Try
                Try


                    If IP_5 AndAlso ipIxveren.Trim <> "" Then

                        If Not IsNothing(READYMotors_REMOTE) Then
                            READYMotors_REMOTE.AddRange(IXVEREN_Lib_byTortavio.GET_MOTORS(ipIxveren, soloNonVuoti, 4000))
                        Else
                            READYMotors_REMOTE = IXVEREN_Lib_byTortavio.GET_MOTORS(ipIxveren, soloNonVuoti, 4000)
                        End If

                    End If


                Catch ex As Exception

                    Msg.Info("IXVEREN1 " & ex.Message, True, 0)

                End Try
            End If



        Catch ex As Exception
            ' This catch is reached only by failures outside the per-device blocks, such as while
            ' reading the settings. In that case the method stops without querying any device.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' Runs on every exit, whether the refresh succeeded, a device failed or the outer
            ' catch fired.
            F_Application.Clean_GC()

        End Try
    End Sub



#End Region

#Region "EVENTI"



#End Region


End Class
