' Rates six peripheral sensors (Ethernet, fan, floppy, heat pipe, IDE and infrared) by calling a
' probe routine and then reading four status arrays (diaConfigManagerErrorCode, diaAvailability,
' diaStatusInfo, diastatus) for device indices 0 to fno. Codes 2, 6 and 12 in those arrays map to
' the shared ststate, which raises the gtwa (warning) or gtdn (down) flag. Each method then writes
' UP, ND, WARNING or DOWN and a message into the per-sensor arrays indexed by csens, adds to the
' diag_up, diag_warn and diag_down tallies, and sets a picture-box tooltip on every sensor but the
' floppy, calling st_alarm for warning or down. All six methods share the same form fields, so the
' probe must run before the loop reads fno, and each call resets ststate, the flags, fno and the
' scratch strings before create_out. An exception marks the sensor ND and still reaches
' create_out.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "PERIPHERALS"

    'CHECKING FOR ETHERNET PORTS
    Private Sub pr_ethernet(csens As Integer)

        ' Any exception from the probe or from indexing the status arrays jumps to the Catch
        ' block, which marks the sensor ND with "Not Detected" and still calls create_out, so
        ' output is written on both paths.
        Try

            ' The tooltip lines read sen_lmsg(no_sens), so no_sens must equal csens before any of
            ' them run.
            no_sens = csens
            sntem = 0
            ' This default message survives when fno is below zero: the rating block is then
            ' skipped, and sen_status(csens) keeps whatever value it held before this call.
            sen_lmsg(csens) = "Not Detected"
            ' The loop below reads fno and the four dia arrays straight after this call, so the
            ' probe must leave them describing this component; a negative fno skips the rating.
            probe_ethernet()

            'CHECK IF ANY COMPONENT IS DETECTED
            If fno >= 0 Then
                ' fno is the last index, not a count, so fno = 0 means one device. ststate is not
                ' reset between devices, so an earlier device reading 2 keeps the sensor UP even
                ' if later devices match nothing. The loop stops at the first device that is down;
                ' a warning device does not stop it.
                For rt = 0 To fno

                    ' The checks run in the order 2, then 6, then 12 on the same device, so the
                    ' last matching group wins. A device with Availability 2 and StatusInfo 6 ends
                    ' at ststate 1 (warning), and any field equal to 12 gives 10 (down) whatever
                    ' the others hold.
                    If diaConfigManagerErrorCode(rt) = 2 Then ststate = 2
                    If diaAvailability(rt) = 2 Then ststate = 2
                    If diaStatusInfo(rt) = 2 Then ststate = 2
                    If diastatus(rt) = 2 Then ststate = 2

                    If diaConfigManagerErrorCode(rt) = 6 Then ststate = 1
                    If diaAvailability(rt) = 6 Then ststate = 1
                    If diaStatusInfo(rt) = 6 Then ststate = 1
                    If diastatus(rt) = 6 Then ststate = 1

                    If diaConfigManagerErrorCode(rt) = 12 Then ststate = 10
                    If diaAvailability(rt) = 12 Then ststate = 10
                    If diaStatusInfo(rt) = 12 Then ststate = 10
                    If diastatus(rt) = 12 Then ststate = 10

                    ' Inside the loop gtwa is only ever set, never cleared, so once any device
                    ' reaches 6 the sensor stays WARNING. Example: fno = 1; device 0 has
                    ' Availability 6, giving ststate 1 and gtwa True; device 1 has all four fields
                    ' at 2, giving ststate 2, yet the result is still WARNING.
                    If ststate = 1 Then gtwa = True
                    If ststate = 10 Then gtdn = True
                    ' At most one of gtdn and gtwa is set per call, because a down clears the warning
                    ' and ends the loop.
                    If gtdn = True Then gtwa = False
                    If gtdn = True Then Exit For

                Next

                ' UP is the starting verdict. The blocks below overwrite it in the order ND,
                ' WARNING, DOWN, and the UP branch further down runs only if none of them applied.
                sen_status(csens) = "UP"
                'FAILED TO DETERMINE CURRENT STATE
                If ststate = 0 Then
                    'DEVICE NOT DETECTED
                    sen_status(csens) = "ND"
                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ' Only the tooltip changes here. sen_lmsg keeps "Not Detected" from the start
                    ' of the method, and sen_alarm, sen_em and sen_scandate are left unchanged on
                    ' this path.
                    ToolTip1.SetToolTip(PictureBox17, "Ethernet not detected.")
                End If

                'CHECKING ISSUES
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "Ethernet WARNING"

                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ' ToolTipIcon belongs to the whole ToolTip1 component, so the icon set here
                    ' applies to every control it serves until another sensor method sets it
                    ' again.
                    ToolTip1.SetToolTip(PictureBox17, sen_lmsg(no_sens))

                End If

                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "Ethernet DOWN"

                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox17, sen_lmsg(no_sens))

                End If

                ' This is set again before the UP tooltip and st_alarm, because sen_lmsg(no_sens)
                ' names this sensor's message only while no_sens equals csens.
                no_sens = csens
                'CHECKING ISSUES

                If sen_status(csens) = "UP" Then
                    ' Only a healthy result stamps the scan date and clears sen_alarm and sen_em.
                    ' WARNING, DOWN and ND results leave the earlier values in place.
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "Ethernet ports are working properly. "
                    ' The singular text is used when index 0 was the only one read.
                    If fno = 0 Then sen_lmsg(csens) = "Ethernet port is working properly."
                    sen_alarm(csens) = 0
                    sen_em(csens) = 0
                    diag_up += 1

                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox17, sen_lmsg(no_sens))
                End If

                ' st_alarm is raised for warning and down alike; a result of UP or ND never calls
                ' it.
                If gtwa = True Or gtdn = True Then st_alarm(csens)

            End If

            ' These tallies are counted outside the fno check, but the flags can only become True
            ' inside the loop, so a call with no devices adds to neither. An UP result was already
            ' counted in diag_up above.
            If gtwa = True Then diag_warn += 1
            If gtdn = True Then diag_down += 1
            ' The fields reset after this call matter to the next sensor method: the loop only
            ' ever raises ststate, gtwa and gtdn, and the ND test needs ststate to start from 0.
            clr_ratings()
            fno = 0

            gtwa = False
            gtdn = False

            ststate = 0
            mnwmi = ""
            tmpwmi = ""
            glwmi = ""
            tmpcolr = 0
            'CHECK PERIPHERALS
            last_csens = csens
            ' create_out runs after the shared state is cleared, so ststate, gtwa, gtdn and fno no
            ' longer hold this sensor's result at that point. sen_status, sen_lmsg and last_csens still
            ' do.
            create_out()

        Catch ex As Exception
            ' The error path clears the flags and scratch strings like the normal path, but it
            ' adds nothing to diag_up, diag_warn or diag_down and does not call st_alarm.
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

    'CHECKING FAN
    Private Sub pr_fan(csens As Integer)

        ' Fans get the same rating scheme, applied to what probe_fan leaves in the shared arrays;
        ' their tooltip is on PictureBox18.
        Try

            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"
            ' probe_fan must set fno and the four status arrays before the loop. A negative fno
            ' leaves sen_status(csens) untouched and the message at "Not Detected".
            probe_fan()

            'CHECK IF ANY COMPONENT IS DETECTED
            If fno >= 0 Then
                For rt = 0 To fno

                    ' Code 2 on its own leaves the fan UP, 6 makes it WARNING and 12 makes it
                    ' DOWN. Because the 12 checks come last, a 12 overrides other values on the
                    ' same fan.
                    If diaConfigManagerErrorCode(rt) = 2 Then ststate = 2
                    If diaAvailability(rt) = 2 Then ststate = 2
                    If diaStatusInfo(rt) = 2 Then ststate = 2
                    If diastatus(rt) = 2 Then ststate = 2

                    If diaConfigManagerErrorCode(rt) = 6 Then ststate = 1
                    If diaAvailability(rt) = 6 Then ststate = 1
                    If diaStatusInfo(rt) = 6 Then ststate = 1
                    If diastatus(rt) = 6 Then ststate = 1

                    If diaConfigManagerErrorCode(rt) = 12 Then ststate = 10
                    If diaAvailability(rt) = 12 Then ststate = 10
                    If diaStatusInfo(rt) = 12 Then ststate = 10
                    If diastatus(rt) = 12 Then ststate = 10

                    If ststate = 1 Then gtwa = True
                    If ststate = 10 Then gtdn = True
                    ' Example: fan 0 reports 6, so gtwa becomes True; fan 1 reports 12. Here gtwa
                    ' drops back to False, so the status ends DOWN and only diag_down is counted.
                    If gtdn = True Then gtwa = False
                    If gtdn = True Then Exit For

                Next

                sen_status(csens) = "UP"
                'FAILED TO DETERMINE CURRENT STATE
                If ststate = 0 Then
                    'DEVICE NOT DETECTED
                    sen_status(csens) = "ND"
                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ' This is reached when no fan index reported 2, 6 or 12 in any of the four
                    ' fields, for example fno = 0 with all four values at 3. The status becomes
                    ' ND.
                    ToolTip1.SetToolTip(PictureBox18, "Fan is not detected.")
                End If

                'CHECKING ISSUES
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "Fan WARNING"

                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox18, sen_lmsg(no_sens))

                End If

                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "Fan DOWN"

                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox18, sen_lmsg(no_sens))

                End If

                no_sens = csens
                'CHECKING ISSUES

                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "Fans are working properly. "
                    ' Example: fno = 2 covers three fans and keeps the plural text; fno = 0
                    ' switches to the single-fan wording.
                    If fno = 0 Then sen_lmsg(csens) = "The fan is working properly."
                    sen_alarm(csens) = 0
                    sen_em(csens) = 0
                    diag_up += 1

                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox18, sen_lmsg(no_sens))
                End If

                ' The alarm fires after the status strings are final, so st_alarm sees WARNING or
                ' DOWN in sen_status(csens).
                If gtwa = True Or gtdn = True Then st_alarm(csens)

            End If

            If gtwa = True Then diag_warn += 1
            If gtdn = True Then diag_down += 1
            clr_ratings()
            fno = 0

            gtwa = False
            gtdn = False

            ststate = 0
            mnwmi = ""
            tmpwmi = ""
            glwmi = ""
            tmpcolr = 0
            'CHECK PERIPHERALS
            last_csens = csens
            create_out()

        Catch ex As Exception
            ' The fan tooltip keeps its previous text and icon on this path, because no SetToolTip
            ' runs here.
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

    'CHECKING FLOPPY DRIVE
    Private Sub pr_floppy(csens As Integer)

        ' The floppy drive uses the same reduction, but there are no tooltip updates, and the
        ' messages are the bare "WARNING", "DOWN" and "OK" rather than text naming the component.
        Try

            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"
            ' The loop reads fno and the arrays left by probe_confloppy. Without detected devices
            ' (fno below zero) nothing below changes sen_status.
            probe_confloppy()

            'CHECK IF ANY COMPONENT IS DETECTED
            If fno >= 0 Then
                For rt = 0 To fno

                    If diaConfigManagerErrorCode(rt) = 2 Then ststate = 2
                    If diaAvailability(rt) = 2 Then ststate = 2
                    If diaStatusInfo(rt) = 2 Then ststate = 2
                    If diastatus(rt) = 2 Then ststate = 2

                    If diaConfigManagerErrorCode(rt) = 6 Then ststate = 1
                    If diaAvailability(rt) = 6 Then ststate = 1
                    If diaStatusInfo(rt) = 6 Then ststate = 1
                    If diastatus(rt) = 6 Then ststate = 1

                    If diaConfigManagerErrorCode(rt) = 12 Then ststate = 10
                    If diaAvailability(rt) = 12 Then ststate = 10
                    If diaStatusInfo(rt) = 12 Then ststate = 10
                    If diastatus(rt) = 12 Then ststate = 10

                    If ststate = 1 Then gtwa = True
                    If ststate = 10 Then gtdn = True
                    If gtdn = True Then gtwa = False
                    If gtdn = True Then Exit For

                Next

                ' The ND, WARNING and DOWN checks still overwrite this in order, exactly as in the
                ' other sensors.
                sen_status(csens) = "UP"
                'FAILED TO DETERMINE CURRENT STATE
                If ststate = 0 Then
                    'DEVICE NOT DETECTED
                    sen_status(csens) = "ND"
                End If
                'CHECKING ISSUES
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "WARNING"
                End If
                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "DOWN"
                End If

                no_sens = csens
                'CHECKING ISSUES

                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    ' One message is used whatever fno is, unlike the other sensors, which switch
                    ' to singular wording when fno is 0.
                    sen_lmsg(csens) = "OK"
                    sen_alarm(csens) = 0
                    sen_em(csens) = 0
                    diag_up += 1

                End If

                ' A floppy warning or down still raises st_alarm and counts toward diag_warn or
                ' diag_down, even though no tooltip is shown.
                If gtwa = True Or gtdn = True Then st_alarm(csens)

            End If

            If gtwa = True Then diag_warn += 1
            If gtdn = True Then diag_down += 1
            clr_ratings()
            fno = 0

            gtwa = False
            gtdn = False

            ststate = 0
            mnwmi = ""
            tmpwmi = ""
            glwmi = ""
            tmpcolr = 0
            'CHECK PERIPHERALS
            last_csens = csens
            ' By this point sen_status and sen_lmsg for csens hold the final floppy verdict that
            ' create_out can read.
            create_out()

        Catch ex As Exception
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

    'CHECKING HEAT PIPES
    Private Sub pr_heat(csens As Integer)

        ' Heat pipes are rated the same way, with results shown on PictureBox20.
        Try

            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"
            ' probe_heatpipe's results go through the same four arrays and fno, overwriting what
            ' the previous sensor's probe left there.
            probe_heatpipe()

            'CHECK IF ANY COMPONENT IS DETECTED
            If fno >= 0 Then
                ' Each index rt from 0 to fno is one heat-pipe entry. A later entry with code 2
                ' can lower ststate from 1 back to 2, but the warning flag already set stays.
                For rt = 0 To fno

                    If diaConfigManagerErrorCode(rt) = 2 Then ststate = 2
                    If diaAvailability(rt) = 2 Then ststate = 2
                    If diaStatusInfo(rt) = 2 Then ststate = 2
                    If diastatus(rt) = 2 Then ststate = 2

                    If diaConfigManagerErrorCode(rt) = 6 Then ststate = 1
                    If diaAvailability(rt) = 6 Then ststate = 1
                    If diaStatusInfo(rt) = 6 Then ststate = 1
                    If diastatus(rt) = 6 Then ststate = 1

                    If diaConfigManagerErrorCode(rt) = 12 Then ststate = 10
                    If diaAvailability(rt) = 12 Then ststate = 10
                    If diaStatusInfo(rt) = 12 Then ststate = 10
                    If diastatus(rt) = 12 Then ststate = 10

                    If ststate = 1 Then gtwa = True
                    If ststate = 10 Then gtdn = True
                    If gtdn = True Then gtwa = False
                    ' Leaving the loop on the first down entry keeps ststate at 10 for the checks
                    ' below.
                    If gtdn = True Then Exit For

                Next

                sen_status(csens) = "UP"
                'FAILED TO DETERMINE CURRENT STATE
                If ststate = 0 Then
                    'DEVICE NOT DETECTED
                    sen_status(csens) = "ND"
                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ' The ND tooltip uses fixed text rather than sen_lmsg, which still reads "Not
                    ' Detected" at this point.
                    ToolTip1.SetToolTip(PictureBox20, "Heat Pipe is not detected.")
                End If

                'CHECKING ISSUES
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "Heat Pipe WARNING"

                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox20, sen_lmsg(no_sens))

                End If

                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "Heat Pipe DOWN"

                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox20, sen_lmsg(no_sens))

                End If

                no_sens = csens
                'CHECKING ISSUES

                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "Heat Pipe is working properly. "
                    ' For fno above 0 the message keeps its trailing space; the single-entry text
                    ' differs only by the leading article and has none.
                    If fno = 0 Then sen_lmsg(csens) = "The Heat Pipe is working properly."
                    sen_alarm(csens) = 0
                    sen_em(csens) = 0
                    diag_up += 1

                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox20, sen_lmsg(no_sens))
                End If

                ' st_alarm runs with no_sens already set back to csens on the line above the UP
                ' check.
                If gtwa = True Or gtdn = True Then st_alarm(csens)

            End If

            ' Exactly one tally grows per call on the normal path when devices were found: diag_up
            ' in the UP branch, or diag_warn or diag_down here; an ND result counts in none.
            If gtwa = True Then diag_warn += 1
            If gtdn = True Then diag_down += 1
            clr_ratings()
            fno = 0

            gtwa = False
            gtdn = False

            ststate = 0
            mnwmi = ""
            tmpwmi = ""
            glwmi = ""
            tmpcolr = 0
            'CHECK PERIPHERALS
            last_csens = csens
            create_out()

        Catch ex As Exception
            ' If probe_heatpipe throws, the sensor is reported ND even if earlier scans had rated
            ' it.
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

    'CHECKING IDE
    Private Sub pr_ide(csens As Integer)

        ' IDE connections follow the same rule set, with tooltips on PictureBox22.
        Try

            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"
            ' probe_ideconn must fill fno and the status arrays; an exception inside it sends
            ' control straight to the Catch block.
            probe_ideconn()

            'CHECK IF ANY COMPONENT IS DETECTED
            If fno >= 0 Then
                For rt = 0 To fno

                    If diaConfigManagerErrorCode(rt) = 2 Then ststate = 2
                    If diaAvailability(rt) = 2 Then ststate = 2
                    If diaStatusInfo(rt) = 2 Then ststate = 2
                    If diastatus(rt) = 2 Then ststate = 2

                    If diaConfigManagerErrorCode(rt) = 6 Then ststate = 1
                    If diaAvailability(rt) = 6 Then ststate = 1
                    If diaStatusInfo(rt) = 6 Then ststate = 1
                    If diastatus(rt) = 6 Then ststate = 1

                    ' Example: a device with diaConfigManagerErrorCode 12 and diastatus 2 gives
                    ' ststate 10, because the 12 checks come after the 2 checks.
                    If diaConfigManagerErrorCode(rt) = 12 Then ststate = 10
                    If diaAvailability(rt) = 12 Then ststate = 10
                    If diaStatusInfo(rt) = 12 Then ststate = 10
                    If diastatus(rt) = 12 Then ststate = 10

                    If ststate = 1 Then gtwa = True
                    If ststate = 10 Then gtdn = True
                    If gtdn = True Then gtwa = False
                    If gtdn = True Then Exit For

                Next

                ' When the loop ended without any of the three codes, ststate is still 0 and the
                ' next test turns this into ND.
                sen_status(csens) = "UP"
                'FAILED TO DETERMINE CURRENT STATE
                If ststate = 0 Then
                    'DEVICE NOT DETECTED
                    sen_status(csens) = "ND"
                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ' In the ND case sen_alarm and sen_em are not cleared, so an alarm state from
                    ' an earlier scan stays recorded.
                    ToolTip1.SetToolTip(PictureBox22, "IDE is not detected.")
                End If

                'CHECKING ISSUES
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "IDE WARNING"

                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox22, sen_lmsg(no_sens))

                End If

                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "IDE DOWN"

                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox22, sen_lmsg(no_sens))

                End If

                ' This keeps sen_lmsg(no_sens) pointing at the IDE entry for the UP tooltip below.
                no_sens = csens
                'CHECKING ISSUES

                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "IDE is working properly."
                    If fno = 0 Then sen_lmsg(csens) = "The IDE is working properly."
                    sen_alarm(csens) = 0
                    sen_em(csens) = 0
                    ' diag_up grows once per UP sensor, not once per device, however large fno is.
                    diag_up += 1

                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox22, sen_lmsg(no_sens))
                End If


                ' st_alarm is raised only after both the status and the tooltip reflect the
                ' warning or down state.
                If gtwa = True Or gtdn = True Then st_alarm(csens)

            End If

            If gtwa = True Then diag_warn += 1
            If gtdn = True Then diag_down += 1
            clr_ratings()
            fno = 0

            gtwa = False
            gtdn = False

            ststate = 0
            mnwmi = ""
            tmpwmi = ""
            glwmi = ""
            tmpcolr = 0
            'CHECK PERIPHERALS
            last_csens = csens
            ' Output for the IDE sensor is produced after last_csens records csens.
            create_out()

        Catch ex As Exception
            ' An exception leaves PictureBox22's tooltip as it was and reports the IDE as ND
            ' without touching the tallies.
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

    'CHECKING INFRA RED
    Private Sub pr_infra(csens As Integer)

        ' Infrared uses the same rating, with tooltips on PictureBox23.
        Try

            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"
            ' fno and the four arrays now describe the infrared devices found by probe_infrared; a
            ' negative fno skips to the shared reset.
            probe_infrared()

            'CHECK IF ANY COMPONENT IS DETECTED
            If fno >= 0 Then
                ' ststate starts at 0 here only because the previous sensor method cleared it,
                ' since nothing in this method zeroes it before the loop.
                For rt = 0 To fno

                    If diaConfigManagerErrorCode(rt) = 2 Then ststate = 2
                    If diaAvailability(rt) = 2 Then ststate = 2
                    If diaStatusInfo(rt) = 2 Then ststate = 2
                    If diastatus(rt) = 2 Then ststate = 2

                    If diaConfigManagerErrorCode(rt) = 6 Then ststate = 1
                    If diaAvailability(rt) = 6 Then ststate = 1
                    If diaStatusInfo(rt) = 6 Then ststate = 1
                    If diastatus(rt) = 6 Then ststate = 1

                    If diaConfigManagerErrorCode(rt) = 12 Then ststate = 10
                    If diaAvailability(rt) = 12 Then ststate = 10
                    If diaStatusInfo(rt) = 12 Then ststate = 10
                    If diastatus(rt) = 12 Then ststate = 10

                    If ststate = 1 Then gtwa = True
                    If ststate = 10 Then gtdn = True
                    If gtdn = True Then gtwa = False
                    ' gtdn is set only when ststate is 10, so leaving the loop here means a field
                    ' reported 12.
                    If gtdn = True Then Exit For

                Next

                sen_status(csens) = "UP"
                'FAILED TO DETERMINE CURRENT STATE
                If ststate = 0 Then
                    'DEVICE NOT DETECTED
                    sen_status(csens) = "ND"
                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ' This is the tooltip for the case where devices were listed but none carried
                    ' code 2, 6 or 12.
                    ToolTip1.SetToolTip(PictureBox23, "Infra Red is not detected.")
                End If

                'CHECKING ISSUES
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "Infra Red WARNING"

                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox23, sen_lmsg(no_sens))

                End If

                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "Infra Red DOWN"

                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox23, sen_lmsg(no_sens))

                End If

                no_sens = csens
                'CHECKING ISSUES

                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "Infra Red is working properly."
                    ' Singular wording is used when only index 0 was read; otherwise the plural
                    ' message above stays.
                    If fno = 0 Then sen_lmsg(csens) = "The Infra Red is working properly."
                    sen_alarm(csens) = 0
                    sen_em(csens) = 0
                    diag_up += 1

                    'SENSOR TOOL TIP TEXT
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox23, sen_lmsg(no_sens))
                End If

                ' st_alarm is reached for WARNING or DOWN only; UP already cleared sen_alarm and
                ' sen_em above.
                If gtwa = True Or gtdn = True Then st_alarm(csens)

            End If

            ' The warning and down tallies are added after the fno block, before the flags are
            ' reset below.
            If gtwa = True Then diag_warn += 1
            If gtdn = True Then diag_down += 1
            clr_ratings()
            fno = 0

            gtwa = False
            gtdn = False

            ststate = 0
            mnwmi = ""
            tmpwmi = ""
            glwmi = ""
            tmpcolr = 0
            'CHECK PERIPHERALS
            last_csens = csens
            ' create_out is the last step on the success path for the infrared sensor.
            create_out()

        Catch ex As Exception
            ' The Catch block repeats the reset but marks infrared ND with "Not Detected",
            ' whatever the probe had found before it failed.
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


#End Region


End Class
