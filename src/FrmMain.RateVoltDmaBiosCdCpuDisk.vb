' Rates six kinds of hardware (voltage probe, DMA channels, BIOS, CD/DVD drives, CPU and fixed
' disks), one method per kind, and stores each result in the sensor arrays at index csens. Each
' method runs its probe, then reads the shared fno and dia arrays. It maps the codes 2, 6 and 12
' to ststate 2, 1 and 10 and turns them into UP, WARNING, DOWN or ND, with a tooltip on that
' method's own PictureBox. WARNING and DOWN results go to st_alarm and to diag_warn or diag_down;
' UP results add to diag_up. All six methods share form-level state (ststate, gtwa, gtdn, fno,
' tmpcolr and the mnwmi, tmpwmi and glwmi strings), so each one clears it before calling
' create_out. On any exception the sensor is marked ND and create_out still runs.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'for managing wmi

    Private Sub pr_volt(csens As Integer)

        ' Any exception from the probe, from indexing the dia arrays or from the tooltip calls
        ' jumps to Catch, which reports this sensor as ND instead of propagating.
        Try

            ' sen_lmsg starts as Not Detected because the ND outcome below never rewrites it, so
            ' that text is what an undetected sensor keeps.
            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"

            ' The rating reads fno and the four dia arrays after this call, scanning rows 0
            ' through fno. A negative fno skips the whole rating, so sen_status is left as it was
            ' and no tally changes.
            probe_volt()
            If fno >= 0 Then
                For p1 = 0 To fno
                    ' Within a row the checks run in the order 2, 6, 12, and each later match
                    ' overwrites ststate, so 12 beats 6 and 6 beats 2: a row with 2 in one field
                    ' and 12 in another ends at ststate 10. ststate is not cleared between rows,
                    ' so a row holding none of these codes keeps the previous row's value.
                    If diaConfigManagerErrorCode(p1) = 2 Then ststate = 2
                    If diaAvailability(p1) = 2 Then ststate = 2
                    If diaStatusInfo(p1) = 2 Then ststate = 2
                    If diastatus(p1) = 2 Then ststate = 2

                    If diaConfigManagerErrorCode(p1) = 6 Then ststate = 1
                    If diaAvailability(p1) = 6 Then ststate = 1
                    If diaStatusInfo(p1) = 6 Then ststate = 1
                    If diastatus(p1) = 6 Then ststate = 1

                    If diaConfigManagerErrorCode(p1) = 12 Then ststate = 10
                    If diaAvailability(p1) = 12 Then ststate = 10
                    If diaStatusInfo(p1) = 12 Then ststate = 10
                    If diastatus(p1) = 12 Then ststate = 10

                    ' The loop stops at the first row that ends in down, which clears gtwa, so a
                    ' warning row does not hide a later down row. At most one of gtwa and gtdn is set.
                    If ststate = 1 Then
                        ' Once set, gtwa stays True even if a later row only carries 2: rows whose
                        ' codes are 6 and then 2 give ststate 1 and then 2, yet the result is
                        ' WARNING.
                        gtwa = True
                    End If
                    If ststate = 10 Then
                        gtdn = True
                    End If
                    If gtdn = True Then
                        gtwa = False
                        Exit For
                    End If
                Next p1
                ' UP is the default, and the three checks below can overwrite it in the order ND,
                ' WARNING, DOWN. ststate 0 means no scanned row carried 2, 6 or 12. A final
                ' ststate of 2 with neither flag set stays UP.
                sen_status(csens) = "UP"
                If ststate = 0 Then
                    ' This ND branch leaves sen_lmsg at Not Detected and adds to none of the diag
                    ' tallies.
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox40, "Voltage Probe not detected.")
                End If
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "Voltage Probe WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox40, sen_lmsg(no_sens))
                End If
                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "Voltage Probe DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox40, sen_lmsg(no_sens))
                End If
                ' no_sens is set again so that the UP tooltip below reads this sensor's message
                ' from sen_lmsg.
                no_sens = csens
                If sen_status(csens) = "UP" Then
                    ' Only an UP result refreshes the scan date and zeroes sen_alarm and sen_em;
                    ' WARNING, DOWN and ND leave those entries unchanged.
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "Voltage Probe working properly."
                    ' fno 0 means exactly one row was scanned, so the singular wording is chosen;
                    ' two rows (fno 1) keep the plural text.
                    If fno = 0 Then sen_lmsg(csens) = "Voltage Probe is working properly."

                    sen_alarm(csens) = 0
                    sen_em(csens) = 0
                    diag_up = diag_up + 1

                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox40, sen_lmsg(no_sens))
                End If

                If gtwa = True Or gtdn = True Then
                    ' st_alarm receives this sensor's index, and only for WARNING or DOWN; UP and
                    ' ND never call it.
                    st_alarm(csens)
                End If
            End If

            ' On the normal path each call adds one to at most one of diag_up, diag_warn and
            ' diag_down, because gtwa and gtdn are never both True. ND adds to none of them.
            If gtwa = True Then
                diag_warn = diag_warn + 1
            End If

            If gtdn = True Then
                diag_down = diag_down + 1
            End If
            clr_ratings()

            ' This reset is required because every pr_ method only ever sets ststate, gtwa and
            ' gtdn and never clears them first; a gtwa left at True would make the next sensor
            ' rated report WARNING.
            fno = 0
            gtwa = False
            gtdn = False
            ststate = 0
            mnwmi = ""
            tmpwmi = ""
            glwmi = ""
            tmpcolr = 0

            ' last_csens is set only on this path. The Catch path calls create_out without updating it.
            last_csens = csens
            create_out()
        Catch
            ' Catch clears the flags and strings like the normal path, but it leaves fno and the
            ' diag tallies untouched and skips clr_ratings. The sensor is forced to ND whatever
            ' had been rated before the exception.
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
    ''' Follows the same flow as pr_volt, but rates DMA channels from diastatus alone and shows the
    ''' result on PictureBox42.
    ''' </summary>
    Private Sub pr_dma(ByVal csens As Integer)
        Try

            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"

            ' Rows 0 through fno of diastatus are read after this probe; a negative fno leaves
            ' this sensor's status unchanged.
            probe_dma()
            If fno >= 0 Then

                For p1 = 0 To fno

                    ' Only diastatus is tested, but the precedence is the same, because the later
                    ' assignment wins within a row: 12 gives ststate 10, 6 gives 1 and 2 gives 2.
                    If diastatus(p1) = 2 Then ststate = 2

                    If diastatus(p1) = 6 Then ststate = 1

                    If diastatus(p1) = 12 Then ststate = 10

                    If ststate = 1 Then
                        gtwa = True
                    End If
                    If ststate = 10 Then
                        gtdn = True
                    End If
                    ' Stops at the first down row; a down clears an earlier warning.
                    If gtdn = True Then
                        gtwa = False
                        Exit For
                    End If
                Next p1

                ' With two rows that both hold status 2, ststate ends at 2 and no flag is set, so
                ' the result is UP. With no row holding 2, 6 or 12 the result is ND.
                sen_status(csens) = "UP"
                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox42, "DMA Channel not detected.")
                End If
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "DMA Channel WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox42, sen_lmsg(no_sens))
                End If
                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "DMA Channel DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox42, sen_lmsg(no_sens))

                End If
                no_sens = csens
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "DMA Channels are working properly."
                    ' Two or more rows (fno of 1 or more) keep the plural message set just above.
                    If fno = 0 Then sen_lmsg(csens) = "DMA Channel is working properly."

                    sen_alarm(csens) = 0
                    sen_em(csens) = 0
                    diag_up = diag_up + 1

                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox42, sen_lmsg(no_sens))
                End If

                ' Because DOWN clears gtwa before the loop exits, st_alarm runs once whether the
                ' result is WARNING or DOWN.
                If gtwa = True Or gtdn = True Then
                    st_alarm(csens)
                End If
            End If

            If gtwa = True Then
                diag_warn = diag_warn + 1
            End If

            If gtdn = True Then
                diag_down = diag_down + 1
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

            ' last_csens records the sensor index only when rating finishes without an exception.
            last_csens = csens
            create_out()

        Catch
            ' An exception here also marks the DMA sensor ND without touching diag_up, diag_warn
            ' or diag_down.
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
    ''' Rates the BIOS from diastatus alone, with the same mapping and reset rules as pr_dma, and
    ''' shows the result on PictureBox9.
    ''' </summary>
    Private Sub pr_bios(csens As Integer)


        Try
            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"

            ' A negative fno after this probe skips the rating, so sen_lmsg stays Not Detected
            ' while sen_status keeps its earlier value.
            probe_bios()
            If fno >= 0 Then

                For p1 = 0 To fno

                    If diastatus(p1) = 2 Then ststate = 2

                    If diastatus(p1) = 6 Then ststate = 1

                    If diastatus(p1) = 12 Then ststate = 10

                    If ststate = 1 Then
                        gtwa = True
                    End If
                    If ststate = 10 Then
                        gtdn = True
                    End If
                    ' Stops at the first down row; a down clears an earlier warning.
                    If gtdn = True Then
                        gtwa = False
                        Exit For
                    End If
                Next p1
                ' The final status follows gtwa and gtdn, not the last row's ststate; ststate only
                ' decides between ND and UP when neither flag is set.
                sen_status(csens) = "UP"
                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox9, "BIOS not detected.")
                End If
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "BIOS WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox9, sen_lmsg(no_sens))
                End If
                If gtdn = True Then
                    sen_status(csens) = "DOWN"

                    sen_lmsg(csens) = "BIOS DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox9, sen_lmsg(no_sens))
                End If
                no_sens = csens
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "BIOS is working properly."
                    ' Both texts are identical, so the number of rows makes no difference to the
                    ' BIOS message.
                    If fno = 0 Then sen_lmsg(csens) = "BIOS is working properly."

                    sen_alarm(csens) = 0
                    sen_em(csens) = 0
                    diag_up = diag_up + 1

                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox9, sen_lmsg(no_sens))
                End If

                ' st_alarm is reached only from inside the fno check, so a skipped rating raises
                ' no alarm.
                If gtwa = True Or gtdn = True Then
                    st_alarm(csens)
                End If
            End If

            If gtwa = True Then
                diag_warn = diag_warn + 1
            End If

            If gtdn = True Then
                diag_down = diag_down + 1
            End If
            ' clr_ratings runs after the tallies are updated and before the shared fields are
            ' cleared.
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
            ' On an exception the BIOS sensor reports ND and create_out still produces output for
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

    ''' <summary>
    ''' Rates CD/DVD drives with the same four-field check as pr_volt and shows the result on
    ''' PictureBox10.
    ''' </summary>
    Private Sub pr_cd(csens As Integer)


        Try
            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"

            ' Each drive is one row, 0 through fno, in the dia arrays read after this probe.
            probe_cd()
            If fno >= 0 Then

                For p1 = 0 To fno

                    ' All four fields are tested per drive; a 12 in any one of them outranks a 6
                    ' or a 2 in the others, because the 12 checks run last.
                    If diaConfigManagerErrorCode(p1) = 2 Then ststate = 2
                    If diaAvailability(p1) = 2 Then ststate = 2
                    If diaStatusInfo(p1) = 2 Then ststate = 2

                    If diastatus(p1) = 2 Then ststate = 2

                    If diaConfigManagerErrorCode(p1) = 6 Then ststate = 1
                    If diaAvailability(p1) = 6 Then ststate = 1
                    If diaStatusInfo(p1) = 6 Then ststate = 1

                    If diastatus(p1) = 6 Then ststate = 1

                    If diaConfigManagerErrorCode(p1) = 12 Then ststate = 10
                    If diaAvailability(p1) = 12 Then ststate = 10
                    If diaStatusInfo(p1) = 12 Then ststate = 10

                    If diastatus(p1) = 12 Then ststate = 10

                    If ststate = 1 Then
                        gtwa = True
                    End If
                    If ststate = 10 Then
                        gtdn = True
                    End If
                    ' Stops at the first down drive; a down clears an earlier warning.
                    If gtdn = True Then
                        gtwa = False
                        Exit For
                    End If
                Next p1
                ' A warning on one drive followed by a down on a later drive yields DOWN, because
                ' gtwa is cleared when the loop exits.
                sen_status(csens) = "UP"
                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox10, "CD/DVD Drives not detected.")
                End If
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "CD/DVD Drives WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox10, sen_lmsg(no_sens))
                End If
                If gtdn = True Then
                    sen_status(csens) = "DOWN"

                    sen_lmsg(csens) = "CD/DVD Drive DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox10, sen_lmsg(no_sens))
                End If
                no_sens = csens
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "CD/DVD Drives are working properly."
                    ' A single drive (fno 0) gets the singular wording; any larger fno keeps the
                    ' plural text.
                    If fno = 0 Then sen_lmsg(csens) = "CD/DVD Drive is working properly."

                    sen_alarm(csens) = 0
                    sen_em(csens) = 0
                    diag_up = diag_up + 1

                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox10, sen_lmsg(no_sens))
                End If

                If gtwa = True Or gtdn = True Then
                    st_alarm(csens)
                End If
            End If

            ' These tallies are cumulative across calls; nothing in this method resets diag_up,
            ' diag_warn or diag_down.
            If gtwa = True Then
                diag_warn = diag_warn + 1
            End If

            If gtdn = True Then
                diag_down = diag_down + 1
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

            ' create_out runs after last_csens is updated, on this path only.
            last_csens = csens
            create_out()

        Catch
            ' An exception anywhere in the CD/DVD rating, including in st_alarm, lands here and
            ' reports the sensor as ND.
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
    ''' Rates the CPU with the four-field check and shows the result on PictureBox15.
    ''' </summary>
    Private Sub pr_cpu(csens As Integer)


        Try
            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"

            ' Rows 0 through fno are checked after this probe; with fno below zero nothing is
            ' rated and no tally changes.
            probe_cpu()
            If fno >= 0 Then

                For p1 = 0 To fno

                    ' The code groups are applied in order 2, then 6, then 12, so a row with
                    ' availability 6 and status 12 ends at ststate 10 and sets gtdn.
                    If diaConfigManagerErrorCode(p1) = 2 Then ststate = 2
                    If diaAvailability(p1) = 2 Then ststate = 2
                    If diaStatusInfo(p1) = 2 Then ststate = 2

                    If diastatus(p1) = 2 Then ststate = 2

                    If diaConfigManagerErrorCode(p1) = 6 Then ststate = 1
                    If diaAvailability(p1) = 6 Then ststate = 1
                    If diaStatusInfo(p1) = 6 Then ststate = 1

                    If diastatus(p1) = 6 Then ststate = 1

                    If diaConfigManagerErrorCode(p1) = 12 Then ststate = 10
                    If diaAvailability(p1) = 12 Then ststate = 10
                    If diaStatusInfo(p1) = 12 Then ststate = 10

                    If diastatus(p1) = 12 Then ststate = 10

                    If ststate = 1 Then
                        gtwa = True
                    End If
                    If ststate = 10 Then
                        gtdn = True
                    End If
                    ' Stops at the first down row; a down clears an earlier warning.
                    If gtdn = True Then
                        gtwa = False
                        Exit For
                    End If
                Next p1
                ' ND is chosen only when ststate is still 0 after the loop, meaning no row
                ' matched; a row with only code 2 gives UP.
                sen_status(csens) = "UP"
                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox15, "CPU not detected.")
                End If
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "CPU WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox15, sen_lmsg(no_sens))
                End If
                If gtdn = True Then
                    sen_status(csens) = "DOWN"

                    sen_lmsg(csens) = "CPU DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox15, sen_lmsg(no_sens))
                End If
                no_sens = csens
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "CPU is working properly."
                    ' Both branches set the same text, so the CPU message does not depend on the
                    ' row count.
                    If fno = 0 Then sen_lmsg(csens) = "CPU is working properly."

                    sen_alarm(csens) = 0
                    sen_em(csens) = 0
                    diag_up = diag_up + 1

                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox15, sen_lmsg(no_sens))
                End If

                ' st_alarm runs before the diag tallies are updated and before the shared fields
                ' are cleared.
                If gtwa = True Or gtdn = True Then
                    st_alarm(csens)
                End If
            End If

            If gtwa = True Then
                diag_warn = diag_warn + 1
            End If

            If gtdn = True Then
                diag_down = diag_down + 1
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

            ' Clearing fno to 0 and the flags to False before this point leaves a clean starting
            ' state for the next pr_ call.
            last_csens = csens
            create_out()

        Catch
            ' On an exception the CPU sensor is set to ND; fno keeps whatever the probe left in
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

    ''' <summary>
    ''' Rates fixed disk drives with the four-field check and shows the result on PictureBox16.
    ''' </summary>
    Private Sub pr_diskdrive(csens As Integer)

        Try

            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"

            ' This probe supplies the rows that the loop reads, one per index from 0 to fno.
            probe_fixeddrive()
            If fno >= 0 Then

                For p1 = 0 To fno

                    ' Checks run in the order 2, 6, 12, so 12 has the highest precedence, and
                    ' ststate carries over from one drive row to the next unless a new code
                    ' matches.
                    If diaConfigManagerErrorCode(p1) = 2 Then ststate = 2
                    If diaAvailability(p1) = 2 Then ststate = 2
                    If diaStatusInfo(p1) = 2 Then ststate = 2

                    If diastatus(p1) = 2 Then ststate = 2

                    If diaConfigManagerErrorCode(p1) = 6 Then ststate = 1
                    If diaAvailability(p1) = 6 Then ststate = 1
                    If diaStatusInfo(p1) = 6 Then ststate = 1

                    If diastatus(p1) = 6 Then ststate = 1

                    If diaConfigManagerErrorCode(p1) = 12 Then ststate = 10
                    If diaAvailability(p1) = 12 Then ststate = 10
                    If diaStatusInfo(p1) = 12 Then ststate = 10

                    If diastatus(p1) = 12 Then ststate = 10

                    If ststate = 1 Then
                        gtwa = True
                    End If
                    If ststate = 10 Then
                        gtdn = True
                    End If
                    ' Stops at the first down drive; a down clears an earlier warning.
                    If gtdn = True Then
                        gtwa = False
                        Exit For
                    End If
                Next p1
                ' Rows of only code 2 leave both flags False, so the disks report UP; rows with no
                ' recognised code report ND.
                sen_status(csens) = "UP"
                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox16, "Hard Drive not detected.")
                End If
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "Hard Drive WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox16, sen_lmsg(no_sens))
                End If
                If gtdn = True Then
                    sen_status(csens) = "DOWN"

                    sen_lmsg(csens) = "Hard Drive DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox16, sen_lmsg(no_sens))
                End If
                no_sens = csens
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    ' The plural text applies when fno is 1 or more; a single disk replaces it
                    ' with the singular sentence.
                    sen_lmsg(csens) = "Hard Drives are working properly. "
                    If fno = 0 Then sen_lmsg(csens) = "Hard Drive is working properly."

                    sen_alarm(csens) = 0
                    sen_em(csens) = 0
                    diag_up = diag_up + 1

                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox16, sen_lmsg(no_sens))
                End If

                ' Only a WARNING or DOWN result raises an alarm for this sensor index.
                If gtwa = True Or gtdn = True Then
                    st_alarm(csens)
                End If
            End If

            If gtwa = True Then
                diag_warn = diag_warn + 1
            End If

            If gtdn = True Then
                diag_down = diag_down + 1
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

            ' last_csens is updated just before create_out, on the normal path only.
            last_csens = csens
            create_out()

        Catch
            ' Any exception while rating the disks ends here; the sensor is reported as ND and
            ' create_out still runs.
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
