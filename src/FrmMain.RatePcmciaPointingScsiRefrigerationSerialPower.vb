' Six pr_ methods each rate one hardware sensor, given the sensor index csens, by calling its
' probe routine and scanning the code arrays diaConfigManagerErrorCode, diaAvailability,
' diaStatusInfo and diastatus from index 0 to fno. Codes 2, 6 and 12 become a status of UP,
' WARNING or DOWN, and ND when none of them appears. The result is written to the sen_ arrays at
' csens, to one PictureBox tooltip, to the diag_up, diag_warn and diag_down counters, and to
' st_alarm for warnings and downs. The scan shares form fields: ststate, gtwa and gtdn carry the
' result between steps and are not reset at the start of a method, so each call relies on the
' previous one having cleared them before create_out. pr_power differs from the others in reading
' only diastatus.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rates the PCMCIA devices that probe_pcmcia reports and publishes the result for sensor
    ''' csens. Both the normal path and Catch end with ststate at 0 and gtwa and gtdn False, which
    ''' the next pr_ call needs because it reads them without resetting them.
    ''' </summary>
    Private Sub pr_pcmcia(csens As Integer)
        Try
            no_sens = csens
            sntem = 0
            ' This default message stays in place when the probe reports no devices or when no
            ' code 2, 6 or 12 is found.
            sen_lmsg(csens) = "Not Detected"
            probe_pcmcia()
            ' A negative fno means there are no devices. The scan and every sen_status write are
            ' skipped, so sen_status(csens) keeps its value from the previous run, while cleanup
            ' and create_out still run.
            If fno < 0 Then
                GoTo nodata
            End If
            ' The range is inclusive, so fno is the last device index, and fno = 0 means a single
            ' device.
            For i = 0 To fno
                ' Within one device the codes are tested in the order 2, then 6, then 12, so the
                ' last match wins. Availability 6 with StatusInfo 2 ends at ststate 1, and a 12 in
                ' any array gives 10. ststate is not reset per device, so a device with none of
                ' these codes keeps the previous device's value.
                If diaConfigManagerErrorCode(i) = 2 Then ststate = 2
                If diaAvailability(i) = 2 Then ststate = 2
                If diaStatusInfo(i) = 2 Then ststate = 2
                If diastatus(i) = 2 Then ststate = 2
                If diaConfigManagerErrorCode(i) = 6 Then ststate = 1
                If diaAvailability(i) = 6 Then ststate = 1
                If diaStatusInfo(i) = 6 Then ststate = 1
                If diastatus(i) = 6 Then ststate = 1
                If diaConfigManagerErrorCode(i) = 12 Then ststate = 10
                If diaAvailability(i) = 12 Then ststate = 10
                If diaStatusInfo(i) = 12 Then ststate = 10
                If diastatus(i) = 12 Then ststate = 10

                ' Once gtwa is set, a later device cannot clear it. If device 0 has a 6 and device
                ' 1 has only 2s, ststate ends at 2 but gtwa stays True, and the result is WARNING.
                If ststate = 1 Then
                    gtwa = True
                End If
                If ststate = 10 Then
                    gtdn = True
                End If
                ' The loop stops at the first device that gives a down, and later devices are
                ' never read. With fno = 2, device 0 all codes 2 and device 1 StatusInfo 12, the
                ' loop ends at i = 1 with DOWN and device 2 is skipped. If device 1 had shown a 6
                ' instead, a 12 on device 2 would still give DOWN.
                If gtdn Then
                    gtwa = False
                    Exit For
                End If

            Next
            ' Precedence follows the order of the assignments below: UP by default, then ND, then
            ' WARNING, then DOWN. UP therefore needs a final ststate of 2, meaning some device
            ' showed a 2 and none showed a 6 or 12.
            sen_status(csens) = "UP"

            If ststate = 0 Then
                sen_status(csens) = "ND"
                ' The ND tooltip uses fixed text, and sen_lmsg(csens) keeps "Not Detected".
                ToolTip1.ToolTipIcon = ToolTipIcon.Info
                ToolTip1.SetToolTip(PictureBox28, "PCMCIA not detected.")
            End If
            If gtwa = True Then 'apwarning
                sen_status(csens) = "WARNING"
                sen_lmsg(csens) = "PCMCIA WARNING"
                ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                ToolTip1.SetToolTip(PictureBox28, sen_lmsg(no_sens))
            End If
            If gtdn = True Then 'apdown
                sen_status(csens) = "DOWN"
                sen_lmsg(csens) = "PCMCIA DOWN"
                ToolTip1.ToolTipIcon = ToolTipIcon.Error
                ToolTip1.SetToolTip(PictureBox28, sen_lmsg(no_sens))
            End If
            ' Reassigned before the UP branch so that its tooltip lookup through no_sens reads
            ' this sensor's entry.
            no_sens = csens
            If sen_status(csens) = "UP" Then
                ' Only the UP outcome stamps sen_scandate and clears sen_alarm and sen_em.
                ' WARNING, DOWN and ND do not touch them here.
                sen_scandate(csens) = sen_date
                sen_lmsg(csens) = "PCMCIA working properly."
                ' fno = 0 means one device was scanned, and this case only changes the wording of
                ' the message.
                If fno = 0 Then
                    sen_lmsg(csens) = "PCMCIA is working properly."
                End If
                sen_alarm(csens) = 0
                sen_em(csens) = 0
                diag_up += 1
                ToolTip1.ToolTipIcon = ToolTipIcon.Info
                ToolTip1.SetToolTip(PictureBox28, sen_lmsg(no_sens))
            End If
            ' At most one of gtwa and gtdn can be True, because a down clears gtwa and ends the
            ' loop.
            If gtwa Or gtdn Then
                ' st_alarm receives the index after sen_status and sen_lmsg already hold the final
                ' WARNING or DOWN text.
                st_alarm(csens)
            End If
nodata:
            ' The counters sit after the label so the fno < 0 path also reaches them. On that path
            ' gtwa and gtdn are still False from the previous cleanup, so nothing is counted.
            If gtwa Then
                diag_warn += 1
            End If
            If gtdn Then
                diag_down += 1
            End If
            ' Cleanup runs clr_ratings first, then clears the scan fields, then records
            ' last_csens. create_out is called last, after all of these.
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

            ' Any exception lands here, including an index past the end of a dia array. The sensor
            ' is marked ND and no counter is raised. clr_ratings does not run and fno and last_csens are
            ' not assigned.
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
    ''' Same flow as pr_pcmcia, using probe_pointing for the pointing device, with Mouse messages
    ''' and the tooltip on PictureBox29.
    ''' </summary>
    Private Sub pr_pointing(csens As Integer)

        Try
            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"
            probe_pointing()

            If fno < 0 Then
                GoTo nodata
            End If
            For i = 0 To fno
                ' An example: fno = 1, device 0 has ConfigManagerErrorCode 2 and device 1 has
                ' status 6. ststate goes 2 then 1, gtwa is set on the second pass, and the sensor
                ' reads WARNING.
                If diaConfigManagerErrorCode(i) = 2 Then ststate = 2
                If diaAvailability(i) = 2 Then ststate = 2
                If diaStatusInfo(i) = 2 Then ststate = 2
                If diastatus(i) = 2 Then ststate = 2
                If diaConfigManagerErrorCode(i) = 6 Then ststate = 1
                If diaAvailability(i) = 6 Then ststate = 1
                If diaStatusInfo(i) = 6 Then ststate = 1
                If diastatus(i) = 6 Then ststate = 1
                If diaConfigManagerErrorCode(i) = 12 Then ststate = 10
                If diaAvailability(i) = 12 Then ststate = 10
                If diaStatusInfo(i) = 12 Then ststate = 10
                If diastatus(i) = 12 Then ststate = 10

                If ststate = 1 Then
                    gtwa = True
                End If
                If ststate = 10 Then
                    gtdn = True
                End If
                If gtdn Then
                    gtwa = False
                    Exit For
                End If

            Next
            sen_status(csens) = "UP"

            ' ND needs every scanned device to lack 2, 6 and 12 in all four arrays. For example,
            ' fno = 1 with every code 0 gives "Mouse not detected."
            If ststate = 0 Then
                sen_status(csens) = "ND"
                ToolTip1.ToolTipIcon = ToolTipIcon.Info
                ToolTip1.SetToolTip(PictureBox29, "Mouse not detected.")
            End If
            If gtwa = True Then 'apwarning
                sen_status(csens) = "WARNING"
                sen_lmsg(csens) = "Mouse WARNING"
                ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                ToolTip1.SetToolTip(PictureBox29, sen_lmsg(no_sens))
            End If
            If gtdn = True Then 'apdown
                sen_status(csens) = "DOWN"
                sen_lmsg(csens) = "Mouse DOWN"
                ToolTip1.ToolTipIcon = ToolTipIcon.Error
                ToolTip1.SetToolTip(PictureBox29, sen_lmsg(no_sens))
            End If
            no_sens = csens
            ' The message wording is "Mouse working properly." when there are several devices, and
            ' "Mouse is working properly." when fno = 0.
            If sen_status(csens) = "UP" Then
                sen_scandate(csens) = sen_date
                sen_lmsg(csens) = "Mouse working properly."
                If fno = 0 Then
                    sen_lmsg(csens) = "Mouse is working properly."
                End If
                sen_alarm(csens) = 0
                sen_em(csens) = 0
                diag_up += 1
                ToolTip1.ToolTipIcon = ToolTipIcon.Info
                ToolTip1.SetToolTip(PictureBox29, sen_lmsg(no_sens))
            End If
            If gtwa Or gtdn Then
                st_alarm(csens)
            End If
nodata:
            If gtwa Then
                diag_warn += 1
            End If
            If gtdn Then
                diag_down += 1
            End If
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

            ' sen_scandate is not updated in this path, so it keeps the date of the last UP
            ' rating.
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
    ''' Same flow as pr_pcmcia, using probe_scsi for SCSI, with SCSI messages and the tooltip on
    ''' PictureBox44.
    ''' </summary>
    Private Sub pr_scsi(csens As Integer)
        Try
            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"
            probe_scsi()

            If fno < 0 Then
                GoTo nodata
            End If
            ' An exception inside this loop jumps to Catch before any sen_status write, so a
            ' partial scan never publishes UP, WARNING or DOWN.
            For i = 0 To fno
                If diaConfigManagerErrorCode(i) = 2 Then ststate = 2
                If diaAvailability(i) = 2 Then ststate = 2
                If diaStatusInfo(i) = 2 Then ststate = 2
                If diastatus(i) = 2 Then ststate = 2
                If diaConfigManagerErrorCode(i) = 6 Then ststate = 1
                If diaAvailability(i) = 6 Then ststate = 1
                If diaStatusInfo(i) = 6 Then ststate = 1
                If diastatus(i) = 6 Then ststate = 1
                If diaConfigManagerErrorCode(i) = 12 Then ststate = 10
                If diaAvailability(i) = 12 Then ststate = 10
                If diaStatusInfo(i) = 12 Then ststate = 10
                If diastatus(i) = 12 Then ststate = 10

                If ststate = 1 Then
                    gtwa = True
                End If
                If ststate = 10 Then
                    gtdn = True
                End If
                If gtdn Then
                    gtwa = False
                    Exit For
                End If

            Next
            sen_status(csens) = "UP"

            ' With fno = 0 and all four codes for device 0 not among 2, 6 and 12, ststate stays 0
            ' and the sensor is ND.
            If ststate = 0 Then
                sen_status(csens) = "ND"
                ToolTip1.ToolTipIcon = ToolTipIcon.Info
                ToolTip1.SetToolTip(PictureBox44, "SCSI not detected.")
            End If
            If gtwa = True Then 'apwarning
                sen_status(csens) = "WARNING"
                sen_lmsg(csens) = "SCSI WARNING"
                ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                ToolTip1.SetToolTip(PictureBox44, sen_lmsg(no_sens))
            End If
            If gtdn = True Then 'apdown
                sen_status(csens) = "DOWN"
                sen_lmsg(csens) = "SCSI DOWN"
                ToolTip1.ToolTipIcon = ToolTipIcon.Error
                ToolTip1.SetToolTip(PictureBox44, sen_lmsg(no_sens))
            End If
            no_sens = csens
            If sen_status(csens) = "UP" Then
                sen_scandate(csens) = sen_date
                sen_lmsg(csens) = "SCSI working properly."
                If fno = 0 Then
                    sen_lmsg(csens) = "SCSI is working properly."
                End If

                sen_alarm(csens) = 0
                sen_em(csens) = 0
                diag_up += 1
                ToolTip1.ToolTipIcon = ToolTipIcon.Info
                ToolTip1.SetToolTip(PictureBox44, sen_lmsg(no_sens))
            End If
            ' st_alarm runs before diag_warn or diag_down is raised below.
            If gtwa Or gtdn Then
                st_alarm(csens)
            End If
nodata:
            If gtwa Then
                diag_warn += 1
            End If
            If gtdn Then
                diag_down += 1
            End If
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

            ' Here sen_status becomes ND even if the probe had found devices, because only the
            ' exception decides the outcome.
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
    ''' Same flow as pr_pcmcia, using probe_refrigeration for refrigeration, with the tooltip on
    ''' PictureBox43.
    ''' </summary>
    Private Sub pr_refr(csens As Integer)

        Try
            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"
            probe_refrigeration()

            ' If the previous rating was DOWN and fno is now negative, sen_status stays DOWN while
            ' sen_lmsg reads "Not Detected", since only the message is reset before the jump.
            If fno < 0 Then
                GoTo nodata
            End If
            For i = 0 To fno
                If diaConfigManagerErrorCode(i) = 2 Then ststate = 2
                If diaAvailability(i) = 2 Then ststate = 2
                If diaStatusInfo(i) = 2 Then ststate = 2
                If diastatus(i) = 2 Then ststate = 2
                If diaConfigManagerErrorCode(i) = 6 Then ststate = 1
                If diaAvailability(i) = 6 Then ststate = 1
                If diaStatusInfo(i) = 6 Then ststate = 1
                If diastatus(i) = 6 Then ststate = 1
                If diaConfigManagerErrorCode(i) = 12 Then ststate = 10
                If diaAvailability(i) = 12 Then ststate = 10
                If diaStatusInfo(i) = 12 Then ststate = 10
                If diastatus(i) = 12 Then ststate = 10

                If ststate = 1 Then
                    gtwa = True
                End If
                If ststate = 10 Then
                    gtdn = True
                End If
                If gtdn Then
                    gtwa = False
                    Exit For
                End If

            Next
            sen_status(csens) = "UP"

            ' ststate is the value left by the last device the loop read, but the loop leaves it
            ' at 0 only when no device matched any code.
            If ststate = 0 Then
                sen_status(csens) = "ND"
                ToolTip1.ToolTipIcon = ToolTipIcon.Info
                ToolTip1.SetToolTip(PictureBox43, "Refrigeration not detected.")
            End If
            If gtwa = True Then 'apwarning
                sen_status(csens) = "WARNING"
                sen_lmsg(csens) = "Refrigeration WARNING"
                ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                ToolTip1.SetToolTip(PictureBox43, sen_lmsg(no_sens))
            End If
            If gtdn = True Then 'apdown
                sen_status(csens) = "DOWN"
                sen_lmsg(csens) = "Refrigeration DOWN"
                ToolTip1.ToolTipIcon = ToolTipIcon.Error
                ToolTip1.SetToolTip(PictureBox43, sen_lmsg(no_sens))
            End If
            no_sens = csens
            If sen_status(csens) = "UP" Then
                sen_scandate(csens) = sen_date
                sen_lmsg(csens) = "Refrigeration working properly."
                If fno = 0 Then
                    sen_lmsg(csens) = "Refrigeration is working properly."
                End If

                sen_alarm(csens) = 0
                sen_em(csens) = 0
                diag_up += 1
                ToolTip1.ToolTipIcon = ToolTipIcon.Info
                ToolTip1.SetToolTip(PictureBox43, sen_lmsg(no_sens))
            End If
            ' A sensor rated ND or UP never reaches st_alarm from this method.
            If gtwa Or gtdn Then
                st_alarm(csens)
            End If
nodata:
            If gtwa Then
                diag_warn += 1
            End If
            If gtdn Then
                diag_down += 1
            End If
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
    ''' Same flow as pr_pcmcia, using probe_serial for the serial port, with the tooltip on
    ''' PictureBox32.
    ''' </summary>
    Private Sub pr_serial(csens As Integer)

        'SerialPort

        Try
            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"


            probe_serial()

            ' The jump skips all sen_status writes. A port rated WARNING last time keeps WARNING
            ' in sen_status while its message reads "Not Detected".
            If fno < 0 Then
                GoTo nodata
            End If
            For i = 0 To fno
                If diaConfigManagerErrorCode(i) = 2 Then ststate = 2
                If diaAvailability(i) = 2 Then ststate = 2
                If diaStatusInfo(i) = 2 Then ststate = 2
                If diastatus(i) = 2 Then ststate = 2
                If diaConfigManagerErrorCode(i) = 6 Then ststate = 1
                If diaAvailability(i) = 6 Then ststate = 1
                If diaStatusInfo(i) = 6 Then ststate = 1
                If diastatus(i) = 6 Then ststate = 1
                If diaConfigManagerErrorCode(i) = 12 Then ststate = 10
                If diaAvailability(i) = 12 Then ststate = 10
                If diaStatusInfo(i) = 12 Then ststate = 10
                If diastatus(i) = 12 Then ststate = 10

                If ststate = 1 Then
                    gtwa = True
                End If
                If ststate = 10 Then
                    gtdn = True
                End If
                ' With fno = 3 and a 12 on device 1, devices 2 and 3 are never read and their
                ' codes have no effect.
                If gtdn Then
                    gtwa = False
                    Exit For
                End If
            Next
            sen_status(csens) = "UP"

            If ststate = 0 Then
                sen_status(csens) = "ND"
                ToolTip1.ToolTipIcon = ToolTipIcon.Info
                ToolTip1.SetToolTip(PictureBox32, "Serial port not detected.")
            End If
            If gtwa = True Then 'apwarning
                sen_status(csens) = "WARNING"
                sen_lmsg(csens) = "Serial Port WARNING"
                ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                ToolTip1.SetToolTip(PictureBox32, sen_lmsg(no_sens))
            End If
            If gtdn = True Then 'apdown
                sen_status(csens) = "DOWN"
                sen_lmsg(csens) = "Serial Port DOWN"
                ToolTip1.ToolTipIcon = ToolTipIcon.Error
                ToolTip1.SetToolTip(PictureBox32, sen_lmsg(no_sens))
            End If
            no_sens = csens
            If sen_status(csens) = "UP" Then
                sen_scandate(csens) = sen_date
                sen_lmsg(csens) = "Serial Port working properly."
                ' The single-port text differs from the multi-port text in casing as well: "port"
                ' is lower case.
                If fno = 0 Then
                    sen_lmsg(csens) = "Serial port is working properly."
                End If
                sen_alarm(csens) = 0
                sen_em(csens) = 0
                diag_up += 1
                ToolTip1.ToolTipIcon = ToolTipIcon.Info
                ToolTip1.SetToolTip(PictureBox32, sen_lmsg(no_sens))
            End If
            If gtwa Or gtdn Then
                st_alarm(csens)
            End If
nodata:
            If gtwa Then
                diag_warn += 1
            End If
            If gtdn Then
                diag_down += 1
            End If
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

            ' fno is not reset in this path, so its value from probe_serial remains after Catch.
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
    ''' Same flow, using probe_power for the power supply with the tooltip on PictureBox30. Each
    ''' device is judged by diastatus alone, so a 12 in diaAvailability has no effect here.
    ''' </summary>
    Private Sub pr_power(csens As Integer)

        Try
            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"
            probe_power()

            If fno < 0 Then
                GoTo nodata
            End If
            For i = 0 To fno
                ' A single diastatus value matches at most one of these lines, so a device's own
                ' code decides ststate. With device 0 at 2 and device 1 at 5, ststate stays 2 and
                ' the PSU is UP.
                If diastatus(i) = 2 Then ststate = 2
                If diastatus(i) = 6 Then ststate = 1
                If diastatus(i) = 12 Then ststate = 10
                If ststate = 1 Then
                    gtwa = True
                End If
                If ststate = 10 Then
                    gtdn = True
                End If
                If gtdn Then
                    gtwa = False
                    Exit For
                End If
            Next
            sen_status(csens) = "UP"

            ' A PSU whose diastatus values are all outside 2, 6 and 12 is reported ND even when
            ' fno shows that devices were found.
            If ststate = 0 Then
                sen_status(csens) = "ND"
                ToolTip1.ToolTipIcon = ToolTipIcon.Info
                ToolTip1.SetToolTip(PictureBox30, "PSU not detected.")
            End If
            If gtwa = True Then 'apwarning
                sen_status(csens) = "WARNING"
                sen_lmsg(csens) = "PSU WARNING"
                ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                ToolTip1.SetToolTip(PictureBox30, sen_lmsg(no_sens))
            End If
            If gtdn = True Then 'apdown
                sen_status(csens) = "DOWN"
                sen_lmsg(csens) = "PSU DOWN"
                ToolTip1.ToolTipIcon = ToolTipIcon.Error
                ToolTip1.SetToolTip(PictureBox30, sen_lmsg(no_sens))
            End If
            no_sens = csens
            ' UP here means at least one diastatus of 2 and no 6 or 12 in any device the loop
            ' read.
            If sen_status(csens) = "UP" Then
                sen_scandate(csens) = sen_date
                sen_lmsg(csens) = "PSU working properly."
                If fno = 0 Then
                    sen_lmsg(csens) = "PSU is working properly."
                End If
                sen_alarm(csens) = 0
                sen_em(csens) = 0
                diag_up += 1
                ToolTip1.ToolTipIcon = ToolTipIcon.Info
                ToolTip1.SetToolTip(PictureBox30, sen_lmsg(no_sens))
            End If
            If gtwa Or gtdn Then
                st_alarm(csens)
            End If
nodata:
            If gtwa Then
                diag_warn += 1
            End If
            If gtdn Then
                diag_down += 1
            End If
            ' This runs on every path that does not throw, including fno < 0, so the next pr_ call
            ' starts with ststate at 0 and gtwa and gtdn False.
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

            ' Catch also clears ststate, gtwa and gtdn, so a failed PSU rating does not carry a
            ' warning or down into the next sensor.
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

End Class
