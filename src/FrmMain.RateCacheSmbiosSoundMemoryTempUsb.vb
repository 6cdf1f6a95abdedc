' Rates six hardware categories (cache memory, SMBIOS, sound device, system memory, temperature
' sensor, USB) and stores the result in the per-sensor slots of the form, with one routine per
' category built on the same pattern. Each routine takes a sensor index and calls its probe
' routine, which fills the shared diagnostic code arrays and fno. It then turns the codes of the
' rows into UP, WARNING, DOWN or ND and writes the status and message into the sen_ arrays at that
' index. It also updates one PictureBox tooltip and the diag_ counters, and calls st_alarm on a
' warning or down. The routines share form-level fields (fno, ststate, gtwa, gtdn, the wmi strings
' and tmpcolr), so each one clears them before create_out, and the next routine depends on
' starting from those cleared values.
Option Explicit On

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Detecciones de SERVICIOS"

    'Alertas 
    'ok


#Region "Recorrido sensores de Servicios generales"

    ''' <summary>
    ''' Sets the cache memory sensor at index csens to UP, WARNING, DOWN or ND from the arrays
    ''' loaded by probe_cmem, using PictureBox41 as its indicator.
    ''' </summary>
    Private Sub pr_cmem(ByVal csens As Integer) 'Cache Memory 

        Try

            ' no_sens is kept equal to csens because the tooltip calls below read the message as
            ' sen_lmsg(no_sens), so both must point at the same slot.
            no_sens = csens

            sntem = 0 ' en cero o desuso 1 en uso


            ' This default message survives only when the result is ND; the WARNING, DOWN and UP
            ' branches each overwrite it.
            sen_lmsg(csens) = "Not Detected"

            'Load TODOS los valores de wmi con la el servicio por cache mem
            probe_cmem()

            ' fno is the highest row index, so the loop covers 0 to fno inclusive: fno = 2 scans
            ' three rows. A negative fno skips the whole evaluation and leaves sen_status as it
            ' was, while the counters, reset and create_out below still run.
            If fno >= 0 Then
                ' In each row all the 2 checks run first, then the 6 checks, then the 12 checks,
                ' so the worst code in the row wins. Status 2 with availability 6 gives ststate 1,
                ' and any 12 gives 10. ststate is not reset between rows, so a row holding none of
                ' these codes keeps the previous row's state.
                For k As Integer = 0 To fno
                    'OK's
                    If diaConfigManagerErrorCode(k) = 2 Then ststate = 2
                    If diaAvailability(k) = 2 Then ststate = 2
                    If diaStatusInfo(k) = 2 Then ststate = 2
                    If diastatus(k) = 2 Then ststate = 2

                    'WARNINGS
                    If diaConfigManagerErrorCode(k) = 6 Then ststate = 1
                    If diaAvailability(k) = 6 Then ststate = 1
                    If diaStatusInfo(k) = 6 Then ststate = 1


                    If diastatus(k) = 6 Then ststate = 1


                    'Software Other Unknown No Contact Lost Comm 

                    'DOWNS
                    If diaConfigManagerErrorCode(k) = 12 Then ststate = 10
                    If diaAvailability(k) = 12 Then ststate = 10
                    If diaStatusInfo(k) = 12 Then ststate = 10                                     ' DOWNS
                    If diastatus(k) = 12 Then ststate = 10

                    ' gtwa latches. If a later healthy row moves ststate back to 2, gtwa stays
                    ' True, so rows coded 6 and then 2 still end as WARNING.
                    If ststate = 1 Then
                        gtwa = True

                    End If

                    If ststate = 10 Then
                        gtdn = True

                    End If

                    ' The scan stops at the first row that is down, which clears gtwa. With row 0 at
                    ' 6 and row 1 at 12 the result is DOWN.
                    If gtdn = True Then
                        gtwa = False
                        Exit For
                    End If
                Next
                ' UP is the default, and the checks below can overwrite it in the order ND,
                ' WARNING, DOWN. ststate = 0 means no row held 2, 6 or 12 in any of the arrays,
                ' and that case is read as not detected.
                sen_status(csens) = "UP"


                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ' ToolTipIcon belongs to ToolTip1 as a whole, not to PictureBox41, so every
                    ' sensor routine changes the icon shared by all controls served by this
                    ' tooltip.
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox41, "Cache Memory not detected.")

                End If
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "Cache Memory WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox41, sen_lmsg(no_sens))
                End If

                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "Cache Memory  DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox41, sen_lmsg(no_sens))

                End If

                no_sens = csens
                ' Only the UP path stamps sen_scandate and clears sen_alarm and sen_em; the
                ' WARNING, DOWN and ND results leave the earlier values of those slots in place.
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "Cache Memory is working properly."
                    If fno = 0 Then sen_lmsg(csens) = "Cache Memory is working properly."
                    sen_alarm(csens) = 0  ' Clear si es UP
                    sen_em(csens) = 0 ' Clear email
                    ' diag_up counts sensors found UP in this pass; an ND result adds to none of
                    ' the three counters.
                    diag_up = diag_up + 1
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox41, sen_lmsg(no_sens))
                End If
                ' st_alarm is called only after the status and message for csens are written, so
                ' it sees WARNING or DOWN in those slots.
                If gtwa = True Or gtdn = True Then
                    st_alarm(csens)
                End If
            End If
            'fin



            If gtwa = True Then
                ' These increments sit outside the fno block and read the flags it set. They are
                ' correct only because gtwa and gtdn are False on entry, which the reset at the
                ' end of each routine provides.
                diag_warn = diag_warn + 1
            End If
            If gtdn = True Then
                diag_down = diag_down + 1
            End If

            clr_ratings()

            ' Clearing the shared fields is what lets the next sensor routine start from ststate
            ' 0. If ststate stayed at 2, a next sensor with no matching codes would show UP
            ' instead of ND. fno goes back to 0, not -1, so a following loop still reads row 0 if
            ' the next probe leaves fno unchanged.
            fno = 0
            gtwa = False
            gtdn = False
            ststate = 0
            mnwmi = ""
            tmpwmi = ""
            glwmi = ""
            tmpcolr = 0

            ' last_csens records the last sensor finished on the normal path; the Catch path below
            ' does not update it.
            last_csens = csens
            create_out()


        Catch ex As Exception
            ' Any exception from the probe or the evaluation lands here. The shared fields are
            ' cleared as on the normal path and the sensor is marked ND, but fno, clr_ratings,
            ' last_csens and the diag counters are left as they are.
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
    '____________________________________________________________

    Private Sub pr_smbios(ByVal csens As Integer) 'SMBIOS

        ' Same evaluation as the cache memory routine, fed by probe_smbios and shown on
        ' PictureBox45; only the indicator and the message texts differ.
        Try

            no_sens = csens

            sntem = 0 ' en cero o desuso 1 en uso


            sen_lmsg(csens) = "Not Detected"

            'Load TODOS los valores de wmi con la el servicio
            probe_smbios()

            If fno >= 0 Then

                ' Rows are read from 0 up to fno. A 6 sets gtwa, and the first row with a 12 sets
                ' gtdn, clears gtwa and ends the loop, so rows after it are never examined.
                For k As Integer = 0 To fno
                    'OK's
                    If diaConfigManagerErrorCode(k) = 2 Then ststate = 2
                    If diaAvailability(k) = 2 Then ststate = 2
                    If diaStatusInfo(k) = 2 Then ststate = 2
                    If diastatus(k) = 2 Then ststate = 2

                    'WARNINGS
                    If diaConfigManagerErrorCode(k) = 6 Then ststate = 1
                    If diaAvailability(k) = 6 Then ststate = 1
                    If diaStatusInfo(k) = 6 Then ststate = 1


                    If diastatus(k) = 6 Then ststate = 1



                    'Software Other Unknown No Contact Lost Comm 

                    'DOWNS
                    If diaConfigManagerErrorCode(k) = 12 Then ststate = 10
                    If diaAvailability(k) = 12 Then ststate = 10
                    If diaStatusInfo(k) = 12 Then ststate = 10                                     ' DOWNS
                    If diastatus(k) = 12 Then ststate = 10


                    If ststate = 1 Then
                        gtwa = True

                    End If

                    If ststate = 10 Then
                        gtdn = True

                    End If

                    If gtdn = True Then
                        gtwa = False
                        Exit For
                    End If
                Next
                ' For example, two rows coded 2 leave ststate at 2 with both flags False, so no
                ' branch below fires and the sensor stays UP.
                sen_status(csens) = "UP"


                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox45, "SMBIOS not detected.")

                End If
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "SMBIOS WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox45, sen_lmsg(no_sens))
                End If

                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "SMBIOS DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox45, sen_lmsg(no_sens))

                End If

                no_sens = csens
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "SMBIOS working properly."
                    ' With a single row (fno = 0) the message uses the "is working properly"
                    ' wording; with two or more rows the wording set just above is kept.
                    If fno = 0 Then sen_lmsg(csens) = "SMBIOS is working properly."
                    sen_alarm(csens) = 0  ' Clear si es UP
                    sen_em(csens) = 0 ' Clear email
                    diag_up = diag_up + 1
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox45, sen_lmsg(no_sens))
                End If
                If gtwa = True Or gtdn = True Then
                    ' Raised for both WARNING and DOWN; the UP branch above has already returned
                    ' alarm and email state to 0 when neither applies.
                    st_alarm(csens)
                End If

            End If
            'fin

            If gtwa = True Then
                diag_warn = diag_warn + 1
            End If
            If gtdn = True Then
                diag_down = diag_down + 1
            End If

            ' The reset must come before create_out so that the next routine's loop begins with
            ' ststate 0 and both flags False.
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


        Catch ex As Exception
            ' On failure the SMBIOS slot is reported as ND with the default message, whatever the
            ' probe had loaded.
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

    '_______________________________________________________

    Private Sub pr_sound(ByVal csens As Integer) 'Sonido

        ' Same evaluation again, fed by probe_sound and shown on PictureBox33.
        Try

            no_sens = csens

            sntem = 0 ' en cero o desuso 1 en uso


            sen_lmsg(csens) = "Not Detected"

            'Load TODOS los valores de wmi con la el servicio 
            probe_sound()

            If fno >= 0 Then


                ' A code counts in any of the four arrays, so a row where only diaStatusInfo is 12
                ' still makes the sound device DOWN.
                For k As Integer = 0 To fno
                    'OK's
                    If diaConfigManagerErrorCode(k) = 2 Then ststate = 2
                    If diaAvailability(k) = 2 Then ststate = 2
                    If diaStatusInfo(k) = 2 Then ststate = 2
                    If diastatus(k) = 2 Then ststate = 2

                    'WARNINGS
                    If diaConfigManagerErrorCode(k) = 6 Then ststate = 1
                    If diaAvailability(k) = 6 Then ststate = 1
                    If diaStatusInfo(k) = 6 Then ststate = 1


                    If diastatus(k) = 6 Then ststate = 1


                    'Software Other Unknown No Contact Lost Comm 

                    'DOWNS
                    If diaConfigManagerErrorCode(k) = 12 Then ststate = 10
                    If diaAvailability(k) = 12 Then ststate = 10
                    If diaStatusInfo(k) = 12 Then ststate = 10                                     ' DOWNS
                    If diastatus(k) = 12 Then ststate = 10

                    If ststate = 1 Then
                        gtwa = True

                    End If

                    If ststate = 10 Then
                        gtdn = True

                    End If

                    If gtdn = True Then
                        gtwa = False
                        Exit For
                    End If
                Next
                sen_status(csens) = "UP"


                ' If rows exist but every array holds some other value, for example 3 throughout,
                ' ststate stays 0 and the device is reported ND.
                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox33, "Sound device not detected.")

                End If
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "Sound device WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox33, sen_lmsg(no_sens))
                End If

                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "Sound device DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox33, sen_lmsg(no_sens))

                End If

                no_sens = csens
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "Sound device working properly."
                    ' A single row gives "Sound device is working properly."; several rows give
                    ' the shorter wording above.
                    If fno = 0 Then sen_lmsg(csens) = "Sound device is working properly."
                    sen_alarm(csens) = 0  ' Clear si es UP
                    sen_em(csens) = 0 ' Clear email
                    diag_up = diag_up + 1
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox33, sen_lmsg(no_sens))
                End If
                If gtwa = True Or gtdn = True Then
                    ' st_alarm gets only the index; it reads the WARNING or DOWN state from the
                    ' slots just written.
                    st_alarm(csens)
                End If

            End If
            'fin

            If gtwa = True Then
                diag_warn = diag_warn + 1
            End If
            If gtdn = True Then
                diag_down = diag_down + 1
            End If

            ' The reset clears the shared state so the system memory routine that may run next
            ' starts clean.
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

        Catch ex As Exception
            ' An exception leaves the sound slot ND and skips the diag counters, so a failed probe
            ' is counted neither as up nor as down.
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
    '___________________________________________________________

    Private Sub pr_systemmem(ByVal csens As Integer) 'Memoria del sistema

        ' Same pattern, fed by probe_systemmemory and shown on PictureBox31, but with a narrower
        ' code check.
        Try

            no_sens = csens

            sntem = 0 ' en cero o desuso 1 en uso


            sen_lmsg(csens) = "Not Detected"

            'Load TODOS los valores de wmi con la el servicio
            probe_systemmemory()

            If fno >= 0 Then
                ' Only diastatus is read here, so a 12 in diaAvailability or diaStatusInfo does
                ' not make system memory DOWN.
                For k As Integer = 0 To fno


                    ' Even with one array, a row whose status is not 2, 6 or 12 keeps the previous
                    ' row's ststate. Status values 6 and then 2 end with ststate 2 but gtwa True,
                    ' which gives WARNING.
                    If diastatus(k) = 2 Then ststate = 2


                    If diastatus(k) = 6 Then ststate = 1


                    If diastatus(k) = 12 Then ststate = 10                                  'DOWNS


                    If ststate = 1 Then
                        gtwa = True

                    End If

                    If ststate = 10 Then
                        gtdn = True

                    End If

                    If gtdn = True Then
                        gtwa = False
                        Exit For
                    End If
                Next
                sen_status(csens) = "UP"


                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox31, "System Memory not detected.")

                End If
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "System Memory WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox31, sen_lmsg(no_sens))
                End If

                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "System Memory DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox31, sen_lmsg(no_sens))

                End If

                no_sens = csens
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "System Memory working properly."
                    ' One row (fno = 0) selects the "is working properly" wording.
                    If fno = 0 Then sen_lmsg(csens) = "System Memory is working properly."
                    sen_alarm(csens) = 0  ' Clear si es UP
                    sen_em(csens) = 0 ' Clear email
                    diag_up = diag_up + 1
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox31, sen_lmsg(no_sens))
                End If
                ' The alarm fires for WARNING or DOWN before the flags are cleared below.
                If gtwa = True Or gtdn = True Then
                    st_alarm(csens)
                End If
            End If
            'fin



            If gtwa = True Then
                diag_warn = diag_warn + 1
            End If
            If gtdn = True Then
                diag_down = diag_down + 1
            End If

            ' The shared fields are cleared so the temperature routine starts from ststate 0.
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

        Catch ex As Exception
            ' On failure, system memory is reported ND and create_out still runs, so the output
            ' reflects the failed sensor.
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
    '_______________________________________________________

    Private Sub pr_temp(ByVal csens As Integer) 'Temperatura

        ' Same evaluation, fed by probe_tempprobe and shown on PictureBox34.
        Try

            no_sens = csens

            sntem = 0 ' en cero o desuso 1 en uso


            sen_lmsg(csens) = "Not Detected"

            'Load TODOS los valores de wmi con la el servicio 
            probe_tempprobe()

            If fno >= 0 Then


                ' This routine checks all four arrays per row, unlike the system memory routine,
                ' which checks only diastatus.
                For k As Integer = 0 To fno
                    'OK's
                    If diaConfigManagerErrorCode(k) = 2 Then ststate = 2
                    If diaAvailability(k) = 2 Then ststate = 2
                    If diaStatusInfo(k) = 2 Then ststate = 2
                    If diastatus(k) = 2 Then ststate = 2

                    'WARNINGS
                    If diaConfigManagerErrorCode(k) = 6 Then ststate = 1
                    If diaAvailability(k) = 6 Then ststate = 1
                    If diaStatusInfo(k) = 6 Then ststate = 1


                    If diastatus(k) = 6 Then ststate = 1


                    'Software Other Unknown No Contact Lost Comm 

                    'DOWNS
                    If diaConfigManagerErrorCode(k) = 12 Then ststate = 10
                    If diaAvailability(k) = 12 Then ststate = 10
                    If diaStatusInfo(k) = 12 Then ststate = 10                                     ' DOWNS
                    If diastatus(k) = 12 Then ststate = 10

                    If ststate = 1 Then
                        gtwa = True

                    End If

                    If ststate = 10 Then
                        gtdn = True

                    End If

                    If gtdn = True Then
                        gtwa = False
                        Exit For
                    End If
                Next
                sen_status(csens) = "UP"


                ' ND is reached only when no row matched 2, 6 or 12. A single row coded 2 in any
                ' one array is enough to make the sensor UP.
                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox34, "Temperature sensor not detected.")

                End If
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "Temperature sensor WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox34, sen_lmsg(no_sens))
                End If

                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "Temperature sensor DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox34, sen_lmsg(no_sens))

                End If

                no_sens = csens
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "Temperature sensor working properly."
                    ' A single row selects the "is working properly" text for the temperature
                    ' sensor.
                    If fno = 0 Then sen_lmsg(csens) = "Temperature sensor is working properly."
                    sen_alarm(csens) = 0  ' Clear si es UP
                    sen_em(csens) = 0 ' Clear email
                    diag_up = diag_up + 1
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox34, sen_lmsg(no_sens))
                End If
                ' For example, rows coded 2 and then 6 end with ststate 1 and gtwa True, so the
                ' sensor is WARNING and the alarm fires.
                If gtwa = True Or gtdn = True Then
                    st_alarm(csens)
                End If

            End If
            'fin

            If gtwa = True Then
                diag_warn = diag_warn + 1
            End If
            If gtdn = True Then
                diag_down = diag_down + 1
            End If

            ' The reset clears the shared fields before create_out, as in every routine here.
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

        Catch ex As Exception
            ' The temperature slot becomes ND with the default message; no counter changes on this
            ' path.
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
    '___________________________________________________________

    Private Sub pr_usb(ByVal csens As Integer) 'USB

        ' Same evaluation, fed by probe_usb and shown on PictureBox35.
        Try

            no_sens = csens

            sntem = 0 ' en cero o desuso 1 en uso


            sen_lmsg(csens) = "Not Detected"

            'Load TODOS los valores de wmi con la el servicio 
            probe_usb()

            If fno >= 0 Then


                ' Every USB row up to fno is checked until one is down. With rows coded 2, 6 and
                ' 2, gtwa stays True and the result is WARNING.
                For k As Integer = 0 To fno
                    'OK's
                    If diaConfigManagerErrorCode(k) = 2 Then ststate = 2
                    If diaAvailability(k) = 2 Then ststate = 2
                    If diaStatusInfo(k) = 2 Then ststate = 2
                    If diastatus(k) = 2 Then ststate = 2

                    'WARNINGS
                    If diaConfigManagerErrorCode(k) = 6 Then ststate = 1
                    If diaAvailability(k) = 6 Then ststate = 1
                    If diaStatusInfo(k) = 6 Then ststate = 1


                    If diastatus(k) = 6 Then ststate = 1


                    'Software Other Unknown No Contact Lost Comm 

                    'DOWNS
                    If diaConfigManagerErrorCode(k) = 12 Then ststate = 10
                    If diaAvailability(k) = 12 Then ststate = 10
                    If diaStatusInfo(k) = 12 Then ststate = 10                                     ' DOWNS
                    If diastatus(k) = 12 Then ststate = 10

                    If ststate = 1 Then
                        gtwa = True

                    End If

                    If ststate = 10 Then
                        gtdn = True

                    End If

                    If gtdn = True Then
                        gtwa = False
                        Exit For
                    End If
                Next
                sen_status(csens) = "UP"


                ' No USB row carrying 2, 6 or 12 leaves ststate 0, so the tooltip reports USB as
                ' not detected.
                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox35, "USB not detected.")

                End If
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "USB WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox35, sen_lmsg(no_sens))
                End If

                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "USB DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox35, sen_lmsg(no_sens))

                End If

                no_sens = csens
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "USB working properly."
                    ' With one row (fno = 0) the message reads "USB is working properly."
                    If fno = 0 Then sen_lmsg(csens) = "USB is working properly."
                    sen_alarm(csens) = 0  ' Clear si es UP
                    sen_em(csens) = 0 ' Clear email
                    diag_up = diag_up + 1
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox35, sen_lmsg(no_sens))
                End If
                If gtwa = True Or gtdn = True Then
                    ' Called after the USB status is written, so the alarm reflects WARNING or
                    ' DOWN.
                    st_alarm(csens)
                End If

            End If
            'fin

            If gtwa = True Then
                diag_warn = diag_warn + 1
            End If
            If gtdn = True Then
                diag_down = diag_down + 1
            End If

            ' The shared fields are reset before create_out so that any later sensor routine
            ' starts from a clean state.
            clr_ratings()

            fno = 0
            gtwa = False
            gtdn = False
            ststate = 0
            mnwmi = ""
            tmpwmi = ""
            glwmi = ""
            tmpcolr = 0

            ' last_csens is updated only on this normal path.
            last_csens = csens

            create_out()
        Catch ex As Exception
            ' On failure, USB is reported ND, and create_out runs with the shared fields already
            ' cleared.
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

#End Region

End Class
