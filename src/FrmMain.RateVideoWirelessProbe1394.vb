Imports System.Management
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the ratings that probe_video left in the four dia arrays for indices 0 to fno and
    ''' turns them into a status for slot csens: ND, UP, WARNING or DOWN. The flags it uses are
    ''' class fields shared with the other scans, so they are cleared at the end.
    ''' </summary>
    Private Sub pr_video(ByVal csens As Integer) ' Scanning video (virtual video port or physical video port) status.
        Try
            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"
            probe_video()
            ' fno holds the last device index and is -1 when no device was found. In that case the
            ' status is not set, and only the "Not Detected" message stands.
            If Not fno < 0 Then
                For c1 = 0 To fno ' Hardware port.
                    ' Ratings 2, 6 and 12 map to ststate 2 (ok), 1 (warning) and 10 (down). The
                    ' checks run in that order, so for one device a down rating overrides a
                    ' warning and a warning overrides an ok. ststate carries over from one device
                    ' to the next.
                    If diaConfigManagerErrorCode(c1) = 2 Then ststate = 2
                    If diaAvailability(c1) = 2 Then ststate = 2
                    If diaStatusInfo(c1) = 2 Then ststate = 2
                    If diastatus(c1) = 2 Then ststate = 2
                    If diaConfigManagerErrorCode(c1) = 6 Then ststate = 1
                    If diaAvailability(c1) = 6 Then ststate = 1
                    If diaStatusInfo(c1) = 6 Then ststate = 1
                    If diastatus(c1) = 6 Then ststate = 1
                    If diaConfigManagerErrorCode(c1) = 12 Then ststate = 10
                    If diaAvailability(c1) = 12 Then ststate = 10
                    If diaStatusInfo(c1) = 12 Then ststate = 10
                    If diastatus(c1) = 12 Then ststate = 10
                    ' The loop stops at the first device rated down, which clears gtwa, so at most
                    ' one of gtwa and gtdn ends up True.
                    If ststate = 1 Then gtwa = True
                    If ststate = 10 Then gtdn = True
                    If gtdn = True Then gtwa = False
                    If gtdn = True Then Exit For
                Next

                ' UP is the default. ststate 0 means no property had rating 2, 6 or 12, and that
                ' is reported as ND.
                sen_status(csens) = "UP" ' Type 1.
                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    Me.ToolTip1.SetToolTip(PictureBox36, "Video port not detected.")
                End If

                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "Video port WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    Me.ToolTip1.SetToolTip(PictureBox36, sen_lmsg(no_sens))
                End If
                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "Video port DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    Me.ToolTip1.SetToolTip(PictureBox36, sen_lmsg(no_sens))
                End If

                no_sens = csens
                If sen_status(csens) = "UP" Then ' Type 1.  
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "Video port working properly."
                    ' fno 0 means exactly one device, which gets the "is working" wording. Two
                    ' devices (fno 1) give "Video port working properly."
                    If fno = 0 Then sen_lmsg(csens) = "Video port is working properly."
                    sen_alarm(csens) = 0
                    sen_em(csens) = 0
                    ' Only UP adds to diag_up. ND is counted in none of the three totals.
                    diag_up = diag_up + 1
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    Me.ToolTip1.SetToolTip(PictureBox36, sen_lmsg(no_sens))
                End If

                If gtwa = True Or gtdn = True Then
                    st_alarm(csens)
                End If
            End If

            ' These counts sit outside the fno check. They rely on gtwa and gtdn having been reset
            ' to False at the end of the previous scan.
            If gtwa = True Then diag_warn = diag_warn + 1
            If gtdn = True Then diag_down = diag_down + 1
            clr_ratings()

            ' The reset is needed because these fields are shared with the other scans and probes.
            ' If they stayed set, the next scan would inherit this device's warning or down state.
            fno = 0
            gtwa = False
            gtdn = False
            ststate = 0
            mnwmi = ""
            tmpwmi = ""
            glwmi = ""

            tmpcolr = 0
            last_csens = csens
            create_out()
        Catch
            ' Any exception from the probe or the rating lands here. The slot is marked ND, no
            ' total is incremented here, and fno is left as it was.
            no_sens = csens
            gtwa = False
            gtdn = False
            ststate = 0
            mnwmi = ""
            tmpwmi = ""
            glwmi = ""

            tmpcolr = 0
            sen_status(csens) = "ND"
            sen_lmsg(csens) = "Not Detected"
            create_out()
        End Try
    End Sub
    ''' <summary>
    ''' Same rating rules as pr_video, using probe_wireless and PictureBox37.
    ''' </summary>
    Private Sub pr_wireless(ByVal csens As Integer) ' Scanning wireless status.
        Try
            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"
            probe_wireless()
            If Not fno < 0 Then
                For c1 = 0 To fno ' Hardware port.
                    If diaConfigManagerErrorCode(c1) = 2 Then ststate = 2
                    If diaAvailability(c1) = 2 Then ststate = 2
                    If diaStatusInfo(c1) = 2 Then ststate = 2
                    If diastatus(c1) = 2 Then ststate = 2
                    If diaConfigManagerErrorCode(c1) = 6 Then ststate = 1
                    If diaAvailability(c1) = 6 Then ststate = 1
                    If diaStatusInfo(c1) = 6 Then ststate = 1
                    If diastatus(c1) = 6 Then ststate = 1
                    If diaConfigManagerErrorCode(c1) = 12 Then ststate = 10
                    If diaAvailability(c1) = 12 Then ststate = 10
                    If diaStatusInfo(c1) = 12 Then ststate = 10
                    If diastatus(c1) = 12 Then ststate = 10
                    If ststate = 1 Then gtwa = True
                    If ststate = 10 Then gtdn = True
                    If gtdn = True Then gtwa = False
                    If gtdn = True Then Exit For
                Next

                sen_status(csens) = "UP" ' Type 1.
                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    Me.ToolTip1.SetToolTip(PictureBox37, "Wireless not detected.")
                End If

                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "Wireless WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    Me.ToolTip1.SetToolTip(PictureBox37, sen_lmsg(no_sens))
                End If
                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "Wireless DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    Me.ToolTip1.SetToolTip(PictureBox37, sen_lmsg(no_sens))
                End If

                no_sens = csens
                If sen_status(csens) = "UP" Then ' Type 1.  
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "Wireless working properly."
                    If fno = 0 Then sen_lmsg(csens) = "Wireless is working properly."
                    sen_alarm(csens) = 0
                    sen_em(csens) = 0
                    diag_up = diag_up + 1
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    Me.ToolTip1.SetToolTip(PictureBox37, sen_lmsg(no_sens))
                End If

                If gtwa = True Or gtdn = True Then
                    st_alarm(csens)
                End If
            End If

            If gtwa = True Then diag_warn = diag_warn + 1
            If gtdn = True Then diag_down = diag_down + 1
            clr_ratings()

            fno = 0
            gtwa = False
            gtdn = False
            ststate = 0
            mnwmi = ""
            tmpwmi = ""
            glwmi = ""

            tmpcolr = 0
            last_csens = csens
            create_out()
        Catch
            no_sens = csens
            gtwa = False
            gtdn = False
            ststate = 0
            mnwmi = ""
            tmpwmi = ""
            glwmi = ""

            tmpcolr = 0
            sen_status(csens) = "ND"
            sen_lmsg(csens) = "Not Detected"
            create_out()
        End Try
    End Sub
    ''' <summary>
    ''' Queries Win32_1394Controller and rates each property of every controller as 2 (ok), 6
    ''' (warning) or 12 (down). The ratings go into the dia arrays at index fno, and the raw values
    ''' are appended to tmnwmi. On exit fno holds the last index, not the count.
    ''' </summary>
    Private Sub probe_1394()
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0

        Dim scope As New ManagementScope(wmprobe)
        ' Connect and the query run before On Error Resume Next takes effect, so a failure here
        ' propagates to the caller.
        scope.Connect()
        Dim ob As New ManagementObjectSearcher(scope.Path.ToString(),
                                               "Select " & _
                                               "Availability, " & _
                                               "ConfigManagerErrorCode, " & _
                                               "ErrorDescription, " & _
                                               "LastErrorCode, " & _
                                               "Status, " & _
                                               "StatusInfo, " & _
                                               "Name " & _
                                               "From Win32_1394Controller")
        Dim w As ManagementObjectCollection = ob.Get()
        For Each controller As ManagementObject In w
            With controller
                ' From here on, a failing statement is skipped. For example, a null Status makes
                ' ToLower throw, the Select is skipped, and diastatus gets 0.
                On Error Resume Next
                Dim valtext As String
                Dim tmpava As Integer = controller.GetPropertyValue("Availability") ' Type 1.
                ' A code with no Case, including the 0 a null value converts to, leaves tmpcolr
                ' at 0, as it is reset after every store, so that property is rated 0.
                Select Case (tmpava)
                    Case 1 ' Other.
                        tmpcolr = 2
                    Case 2 ' Unknown.
                        tmpcolr = 2
                    Case 3 ' Running or Full Power.
                        tmpcolr = 2
                    Case 4 ' Warning.
                        tmpcolr = 6
                    Case 5 ' In Test.
                        tmpcolr = 2
                    Case 6 ' Not Applicable.
                        tmpcolr = 2
                    Case 7 ' Power Off.
                        tmpcolr = 12
                    Case 8 ' Off Line.
                        tmpcolr = 6
                    Case 9 ' Off Duty.
                        tmpcolr = 6
                    Case 10 ' Degraded.
                        tmpcolr = 12
                    Case 11 ' Not Installed.
                        tmpcolr = 12
                    Case 12 ' Install Error.
                        tmpcolr = 12
                    Case 13 ' Power Save - Unknown. The device is known to be in a power save mode, but its exact status is unknown.
                        tmpcolr = 2
                    Case 14 ' Power Save - Low Power Mode. The device is in a power save state but still functioning, and may exhibit degraded performance.
                        tmpcolr = 6
                    Case 15 ' Power Save - Standby. The device is not functioning, but could be brought to full power quickly.
                        tmpcolr = 2
                    Case 16 ' Power Cycle.
                        tmpcolr = 2
                    Case 17 ' Power Save - Warning. The device is in a warning state, though also in a power save mode.
                        tmpcolr = 6
                    Case 18 ' Paused.
                        tmpcolr = 2
                    Case 19 ' Not Ready.
                        tmpcolr = 2
                    Case 20 ' Not Configured.
                        tmpcolr = 6
                    Case 21 ' Quiesced.
                        tmpcolr = 2
                End Select
                ' The arrays need a slot for every controller. Under Resume Next an out-of-range
                ' index silently skips the assignment.
                diaAvailability(fno) = tmpcolr
                tmpcolr = 0
                ' Raw values are appended in a fixed order: Availability, ConfigManagerErrorCode,
                ' ErrorDescription, LastErrorCode, Status, StatusInfo, Name. They are separated by
                ' ";" and each device ends with "|", e.g. "3;0;null;0;OK;3;Name|".
                tmnwmi = tmnwmi & CStr(tmpava) & ";"

                Dim tmpcmec As Integer = controller.GetPropertyValue("ConfigManagerErrorCode") ' Type 2.
                Select Case (tmpcmec)
                    Case 0 'This device is working properly.
                        tmpcolr = 2
                    Case 1 'This device is not configured correctly.
                        tmpcolr = 6
                    Case 2 'Windows cannot load the driver for this device.
                        tmpcolr = 6
                    Case 3 'The driver for this device might be corrupted or your system may be running low on memory or other resources.
                        tmpcolr = 6
                    Case 4 'This device is not working properly.
                        tmpcolr = 6
                    Case 5 'The driver for this device needs a resource that Windows cannot manage.
                        tmpcolr = 6
                    Case 6 'The boot configuration for this device conflicts with other devices.
                        tmpcolr = 6
                    Case 7 'Cannot filter.
                        tmpcolr = 6
                    Case 8 'The driver loader for the device is missing.
                        tmpcolr = 6
                    Case 9 'This device is not working properly because the controlling firmware is reporting the resources for the device incorrectly.
                        tmpcolr = 6
                    Case 10 'This device cannot start.
                        tmpcolr = 6
                    Case 11 'This device failed.
                        tmpcolr = 12
                    Case 12 'This device cannot find enough free resources that it can use.  If you want to use this device, you will need to disable one of the other devices on this system.
                        tmpcolr = 6
                    Case 13 'Windows cannot verify this devices resources.
                        tmpcolr = 6
                    Case 14 'This device cannot work properly until you restart your computer.
                        tmpcolr = 6
                    Case 15 'This device is not working properly because there is probably a re-enumeration problem.
                        tmpcolr = 12
                    Case 16 'Windows cannot identify all the resources this device uses.
                        tmpcolr = 6
                    Case 17 'This device is asking for an unknown resource type.
                        tmpcolr = 6
                    Case 18 'Reinstall the drivers for this device.
                        tmpcolr = 6
                    Case 19 'Failure using the VxD loader.
                        tmpcolr = 12
                    Case 20 'Your registry might be corrupted.
                        tmpcolr = 12
                    Case 21 'System failure: Try changing the driver for this device.  If that does not work, see your hardware documentation.  Windows is removing this device.
                        tmpcolr = 12
                    Case 22 'This device is disabled.
                        tmpcolr = 12
                    Case 23 'System failure. Try changing your driver for this device. If that does not work, see your hardware documentation.
                        tmpcolr = 12
                    Case 24 'This device is not present, is not working properly, or does not have all the drivers installed.
                        tmpcolr = 12
                    Case 25 'Windows is still setting up this device.
                        tmpcolr = 6
                    Case 26 'Windows is still setting up this device.
                        tmpcolr = 6
                    Case 27 'This device does not have valid log configuration.
                        tmpcolr = 6
                    Case 28 'The drivers for this device are not installed.
                        tmpcolr = 12
                    Case 29 'This device is disabled because the firmware of the device did not give it the required resources.
                        tmpcolr = 12
                    Case 30 'This device is using an Interrupt Request (IRQ) resource that another device is using.
                        tmpcolr = 12
                    Case 31 'This device is not working properly because Windows cannot load the drivers required for this device.
                        tmpcolr = 12
                End Select
                diaConfigManagerErrorCode(fno) = tmpcolr
                tmpcolr = 0
                tmnwmi = tmnwmi & CStr(tmpcmec) & ";"

                valtext = controller.GetPropertyValue("ErrorDescription") ' String type 1.
                ' In VB, Nothing compares equal to "", so both a null and an empty description are
                ' logged as "null".
                If valtext = "" Then valtext = "null" Else valtext = valtext
                tmnwmi = tmnwmi & valtext & ";"
                valtext = ""

                Dim tmpecod As Long = controller.GetPropertyValue("LastErrorCode") ' Unsigned Integer type 1.
                tmnwmi = tmnwmi & CStr(tmpecod) & ";"

                valtext = controller.GetPropertyValue("Status") ' String type 1.
                tmpstatus = valtext ' Diagnostics (Type 1).
                ' Status is lower-cased before matching, so "OK" and "ok" rate the same.
                Select Case (tmpstatus.ToLower)
                    Case "ok"
                        tmpcolr = 2
                    Case "error"
                        tmpcolr = 12
                    Case "degraded"
                        tmpcolr = 12
                    Case "unknown"
                        tmpcolr = 2
                    Case "pred fail"
                        tmpcolr = 12
                    Case "starting"
                        tmpcolr = 2
                    Case "stopping"
                        tmpcolr = 6
                    Case "service"
                        tmpcolr = 2
                    Case "stressed"
                        tmpcolr = 12
                    Case "nonrecover"
                        tmpcolr = 12
                    Case "no contact"
                        tmpcolr = 6
                    Case "lost comm"
                        tmpcolr = 6
                End Select
                diastatus(fno) = tmpcolr
                tmpcolr = 0
                If valtext = "" Then valtext = "null" Else valtext = valtext
                tmnwmi = tmnwmi & valtext & ";"
                valtext = ""

                Dim tmpstif As Integer = controller.GetPropertyValue("StatusInfo") ' UInt16 type 2.
                Select Case (tmpstif)
                    Case 1 'Other
                        tmpcolr = 2
                    Case 2 'Unknown
                        tmpcolr = 2
                    Case 3 'Enabled
                        tmpcolr = 2
                    Case 4 'Disabled
                        tmpcolr = 6
                    Case 5 'Not Applicable
                        tmpcolr = 2
                End Select
                diaStatusInfo(fno) = tmpcolr
                tmpcolr = 0
                tmnwmi = tmnwmi & CStr(tmpstif) & ";"

                valtext = ""
                valtext = controller.GetPropertyValue("Name") ' String type 1.
                If valtext = "" Then valtext = "null" Else valtext = valtext
                tmnwmi = tmnwmi & valtext & "|"
                valtext = ""

                fno = fno + 1
            End With
            controller.Dispose()
        Next
        w.Dispose()
        ob.Dispose()

        ' Turns the count into the last index. Two controllers give fno 1 and a sen_diag starting
        ' "1394 \1;". No controllers give -1, which the callers read as nothing found.
        fno = fno - 1
        sen_diag = "1394 \" & CStr(fno) & ";" & tmnwmi
    End Sub
End Class
