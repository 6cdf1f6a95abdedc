' Rates six hardware or system items for a sensor slot csens, with one routine per item. Each
' routine calls its own probe routine, then reads the shared count fno and the
' diaConfigManagerErrorCode, diaAvailability, diaStatusInfo and diastatus arrays, and ranks the
' codes 2, 6 and 12 into UP, WARNING or DOWN, or ND when nothing matches. The result is written
' into the sen_status, sen_lmsg, sen_scandate, sen_alarm and sen_em arrays at csens, shown as a
' tooltip on one PictureBox, and counted in diag_up, diag_warn or diag_down. All six routines use
' the same form-level scratch fields (ststate, gtwa, gtdn, fno, the wmi strings and tmpcolr) and
' clear most of them before returning, so each relies on the previous call having left them
' cleared. Both the normal path and the exception path finish by calling create_out.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rates the keyboard for slot csens. The 'Not Detected' text set first survives only on paths
    ''' that never reach an UP, WARNING or DOWN assignment, such as ststate staying 0 or fno being
    ''' negative.
    ''' </summary>
    Private Sub pr_key(ByVal csens As Integer)
        Try
            no_sens = csens
            sntem = 0

            sen_lmsg(csens) = "Not Detected"
            ' The loop below treats fno as the highest item index, so fno = 0 means one item. A
            ' negative fno skips the whole rating block, and sen_status(csens) then keeps whatever
            ' value it held before this call.
            probe_keyboard()
            If fno >= 0 Then
                For ix = 0 To fno
                    ' Within one item, all the checks for 2 run first, then all the checks for 6,
                    ' then all the checks for 12, so the last match wins. For example, an item
                    ' with ConfigManagerErrorCode 2, StatusInfo 6 and Availability 12 ends at
                    ' ststate 10.
                    If diaConfigManagerErrorCode(ix) = 2 Then
                        ststate = 2
                    End If
                    If diaAvailability(ix) = 2 Then
                        ststate = 2

                    End If
                    If diaStatusInfo(ix) = 2 Then
                        ststate = 2

                    End If
                    If diastatus(ix) = 2 Then
                        ststate = 2

                    End If
                    If diaConfigManagerErrorCode(ix) = 6 Then
                        ststate = 1
                    End If
                    If diaAvailability(ix) = 6 Then
                        ststate = 1

                    End If
                    If diaStatusInfo(ix) = 6 Then
                        ststate = 1

                    End If
                    If diastatus(ix) = 6 Then
                        ststate = 1

                    End If
                    If diaConfigManagerErrorCode(ix) = 12 Then
                        ststate = 10
                    End If
                    If diaAvailability(ix) = 12 Then
                        ststate = 10

                    End If
                    If diaStatusInfo(ix) = 12 Then
                        ststate = 10

                    End If
                    If diastatus(ix) = 12 Then
                        ststate = 10

                    End If

                    ' ststate is not reset between items, so a 2 from an earlier item carries over
                    ' any item with no matching code. The loop stops at the first down item, which
                    ' clears gtwa. For example, item 0 with a 6 and item 1 with a 12 ends as DOWN.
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


                ' UP is the default once the loop ends, and a final ststate of 2 leaves it in
                ' place, so an item whose only matching code is 2 counts as working. For example,
                ' a single item with diastatus 2 gives ststate 2, raises neither flag, and ends as
                ' UP.
                sen_status(csens) = "UP"
                ' ststate is still 0 only when no item matched 2, 6 or 12. In that case sen_lmsg
                ' stays 'Not Detected', the UP branch below is skipped, and diag_up does not
                ' change.
                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox21, "Keyboard is not detected.")

                End If
                ' At most one of gtwa and gtdn can be set here, because a down clears gtwa, and
                ' both are cleared at the end of every call.
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "Keyboard WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox21, sen_lmsg(no_sens))

                End If
                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "Keyboard DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox21, sen_lmsg(no_sens))

                End If


                ' The tooltips read sen_lmsg(no_sens), so they show this slot's text only while
                ' no_sens equals csens. The field is assigned at the start and again here, before
                ' the UP branch reads it.
                no_sens = csens
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "Keyboard is working properly."


                    ' fno = 0 means exactly one item was rated, so the single-item wording
                    ' replaces the general text.
                    If fno = 0 Then
                        sen_lmsg(csens) = "The Keyboard is working properly."

                    End If
                    ' Only a healthy result zeroes this slot's alarm and em entries. WARNING and
                    ' DOWN leave them unchanged here and call st_alarm instead.
                    sen_alarm(csens) = 0
                    sen_em(csens) = 0

                    diag_up = diag_up + 1
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox21, sen_lmsg(no_sens))
                End If
                ' gtwa and gtdn still hold this call's result at this point. They are cleared
                ' further down, after the counters and clr_ratings.
                If gtwa = True Or gtdn = True Then
                    st_alarm(csens)
                End If
            End If

            ' These counters sit outside the fno check, but the flags can only be raised inside
            ' the loop and are cleared at the end of each call. So a negative fno adds nothing
            ' here.
            If gtwa = True Then
                diag_warn = diag_warn + 1
            End If
            If gtdn = True Then
                diag_down = diag_down + 1
            End If
            ' The loop never resets ststate or the flags itself. The next pr_ routine therefore
            ' depends on this reset to start from ststate 0 with both flags down.
            clr_ratings()

            fno = 0
            gtwa = False
            gtdn = False
            ststate = 0
            mnwmi = ""
            tmpwmi = ""
            glwmi = ""
            tmpcolr = 0
            ' last_csens is set to csens only on this path, before create_out.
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
    ''' Rates the motherboard for slot csens with the same flow as pr_key, and reports on the
    ''' PictureBox24 tooltip.
    ''' </summary>
    Private Sub pr_mb(ByVal csens As Integer)
        Try
            no_sens = csens
            sntem = 0

            sen_lmsg(csens) = "Not Detected"
            ' As in pr_key, the rating reads fno and the four dia arrays after this probe call,
            ' and a negative fno leaves sen_status(csens) unchanged.
            probe_motherboard()
            If fno >= 0 Then
                For ix = 0 To fno
                    ' Same ranking as pr_key: 12 beats 6, which beats 2, across all four
                    ' properties, and the loop stops at the first down item.
                    If diaConfigManagerErrorCode(ix) = 2 Then
                        ststate = 2
                    End If
                    If diaAvailability(ix) = 2 Then
                        ststate = 2

                    End If
                    If diaStatusInfo(ix) = 2 Then
                        ststate = 2

                    End If
                    If diastatus(ix) = 2 Then
                        ststate = 2

                    End If
                    If diaConfigManagerErrorCode(ix) = 6 Then
                        ststate = 1
                    End If
                    If diaAvailability(ix) = 6 Then
                        ststate = 1

                    End If
                    If diaStatusInfo(ix) = 6 Then
                        ststate = 1

                    End If
                    If diastatus(ix) = 6 Then
                        ststate = 1

                    End If
                    If diaConfigManagerErrorCode(ix) = 12 Then
                        ststate = 10
                    End If
                    If diaAvailability(ix) = 12 Then
                        ststate = 10

                    End If
                    If diaStatusInfo(ix) = 12 Then
                        ststate = 10

                    End If
                    If diastatus(ix) = 12 Then
                        ststate = 10

                    End If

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


                ' A final ststate of 2 leaves the motherboard at UP. Only a 6 or a 12 moves it off
                ' UP.
                sen_status(csens) = "UP"
                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox24, "Motherboard is not detected.")

                End If
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "Motherboard WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox24, sen_lmsg(no_sens))

                End If
                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "Motherboard DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox24, sen_lmsg(no_sens))

                End If


                ' Reassigned so that the tooltip lookups through no_sens below read this slot's
                ' message.
                no_sens = csens
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "Motherboard is working properly."


                    ' With fno = 0 only one motherboard entry was rated, and that case gets the
                    ' wording that starts with 'The'.
                    If fno = 0 Then
                        sen_lmsg(csens) = "The Motherboard is working properly."

                    End If
                    sen_alarm(csens) = 0
                    sen_em(csens) = 0

                    diag_up = diag_up + 1
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox24, sen_lmsg(no_sens))
                End If
                ' st_alarm runs only for WARNING or DOWN, while the flags still reflect this call.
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
            ' The shared scratch fields are cleared here so the next routine's ranking starts from
            ' ststate 0.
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
    ''' Rates the item behind probe_os for slot csens from diastatus alone, and is the only routine
    ''' here that sets sfn before its probe. Its messages and its PictureBox25 tooltip are the same
    ''' as those of pr_monitor, so whichever of the two runs later decides what that tooltip shows.
    ''' </summary>
    Private Sub pr_os(ByVal csens As Integer)
        Try
            no_sens = csens
            sntem = 0

            sen_lmsg(csens) = "Not Detected"
            sfn = "sen_os"
            probe_os()
            If fno >= 0 Then
                For ix = 0 To fno

                    ' The checks run in the order 12, 2, 6, but one diastatus value can equal only
                    ' one of them, so the order changes nothing within an item. For example,
                    ' diastatus 12 on item 0 gives ststate 10, sets gtdn and stops the loop.
                    If diastatus(ix) = 12 Then
                        ststate = 10

                    End If
                    If diastatus(ix) = 2 Then
                        ststate = 2

                    End If

                    If diastatus(ix) = 6 Then
                        ststate = 1

                    End If

                    ' A 6 on item 0 raises gtwa. A later item with diastatus 2 lowers ststate but
                    ' not gtwa, so the result is still WARNING.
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


                ' UP stands unless ststate is 0 or a flag was raised. An item list whose only code
                ' is 2 is therefore reported as working.
                sen_status(csens) = "UP"
                If ststate = 0 Then
                    sen_status(csens) = "ND"

                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox25, "The Monitor is not detected.")

                End If
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "Monitor WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox25, sen_lmsg(no_sens))

                End If
                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "Monitor DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox25, sen_lmsg(no_sens))

                End If


                no_sens = csens
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "The Monitor is working properly."


                    ' Both branches assign the same text, so the item count does not change this
                    ' message.
                    If fno = 0 Then
                        sen_lmsg(csens) = "The Monitor is working properly."

                    End If
                    sen_alarm(csens) = 0
                    sen_em(csens) = 0

                    diag_up = diag_up + 1
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox25, sen_lmsg(no_sens))
                End If
                ' st_alarm is called while gtwa or gtdn still holds this call's result, before the
                ' reset below.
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
            ' The shared state is reset here, and last_csens is recorded just before create_out.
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
    ''' Rates the monitor for slot csens with the four-property ranking. It reports on the same
    ''' PictureBox25 tooltip as pr_os, and its not-detected and UP texts use a lower-case 'monitor'.
    ''' </summary>
    Private Sub pr_monitor(ByVal csens As Integer)
        Try
            no_sens = csens
            sntem = 0

            sen_lmsg(csens) = "Not Detected"
            probe_monitor()
            If fno >= 0 Then
                ' Worked case: two items, the first with diaAvailability 6 and the second with
                ' diastatus 2. gtwa is raised after item 0, and item 1 drops ststate to 2 but does
                ' not clear gtwa, so the monitor reports WARNING.
                For ix = 0 To fno
                    If diaConfigManagerErrorCode(ix) = 2 Then
                        ststate = 2
                    End If
                    If diaAvailability(ix) = 2 Then
                        ststate = 2

                    End If
                    If diaStatusInfo(ix) = 2 Then
                        ststate = 2

                    End If
                    If diastatus(ix) = 2 Then
                        ststate = 2

                    End If
                    If diaConfigManagerErrorCode(ix) = 6 Then
                        ststate = 1
                    End If
                    If diaAvailability(ix) = 6 Then
                        ststate = 1

                    End If
                    If diaStatusInfo(ix) = 6 Then
                        ststate = 1

                    End If
                    If diastatus(ix) = 6 Then
                        ststate = 1

                    End If
                    If diaConfigManagerErrorCode(ix) = 12 Then
                        ststate = 10
                    End If
                    If diaAvailability(ix) = 12 Then
                        ststate = 10

                    End If
                    If diaStatusInfo(ix) = 12 Then
                        ststate = 10

                    End If
                    If diastatus(ix) = 12 Then
                        ststate = 10

                    End If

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


                ' As in the other four-property routines, a final ststate of 2 keeps UP.
                sen_status(csens) = "UP"
                If ststate = 0 Then
                    sen_status(csens) = "ND"

                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox25, "The monitor is not detected.")

                End If
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "Monitor WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox25, sen_lmsg(no_sens))

                End If
                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "Monitor DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox25, sen_lmsg(no_sens))

                End If


                ' The UP tooltip below reads sen_lmsg(no_sens), so no_sens is set back to csens
                ' first.
                no_sens = csens
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "The monitor is working properly."


                    If fno = 0 Then
                        sen_lmsg(csens) = "The monitor is working properly."

                    End If
                    sen_alarm(csens) = 0
                    sen_em(csens) = 0


                    diag_up = diag_up + 1
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox25, sen_lmsg(no_sens))
                End If
                ' The warning or down result triggers st_alarm for this slot before the counters
                ' are updated.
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
            ' Clearing the scratch state here keeps this monitor result from leaking into the next
            ' routine's loop.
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
    ''' Rates the parallel ports for slot csens with the four-property ranking, and reports on the
    ''' PictureBox26 tooltip.
    ''' </summary>
    Private Sub pr_parallel(ByVal csens As Integer)
        Try
            no_sens = csens
            sntem = 0

            sen_lmsg(csens) = "Not Detected"
            probe_parallel()
            If fno >= 0 Then
                For ix = 0 To fno
                    ' As in pr_key, a 12 in any of the four properties of an item outranks a 6 or
                    ' a 2 in that item, and the first such item ends the loop.
                    If diaConfigManagerErrorCode(ix) = 2 Then
                        ststate = 2
                    End If
                    If diaAvailability(ix) = 2 Then
                        ststate = 2

                    End If
                    If diaStatusInfo(ix) = 2 Then
                        ststate = 2

                    End If
                    If diastatus(ix) = 2 Then
                        ststate = 2

                    End If
                    If diaConfigManagerErrorCode(ix) = 6 Then
                        ststate = 1
                    End If
                    If diaAvailability(ix) = 6 Then
                        ststate = 1

                    End If
                    If diaStatusInfo(ix) = 6 Then
                        ststate = 1

                    End If
                    If diastatus(ix) = 6 Then
                        ststate = 1

                    End If
                    If diaConfigManagerErrorCode(ix) = 12 Then
                        ststate = 10
                    End If
                    If diaAvailability(ix) = 12 Then
                        ststate = 10

                    End If
                    If diaStatusInfo(ix) = 12 Then
                        ststate = 10

                    End If
                    If diastatus(ix) = 12 Then
                        ststate = 10

                    End If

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


                ' A parallel-port list in which every match is code 2 ends as UP.
                sen_status(csens) = "UP"
                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox26, "The Parallel port is not detected.")

                End If
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "Parallel port WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox26, sen_lmsg(no_sens))

                End If
                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "Parallel port DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox26, sen_lmsg(no_sens))

                End If


                no_sens = csens
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "The Parallel ports are working properly."


                    ' fno is the last index, so fno = 0 is one port and gets the singular text.
                    ' fno = 2 means three ports, and the plural text is kept.
                    If fno = 0 Then
                        sen_lmsg(csens) = "The Parallel port is working properly."

                    End If
                    sen_alarm(csens) = 0
                    sen_em(csens) = 0

                    diag_up = diag_up + 1
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox26, sen_lmsg(no_sens))
                End If
                ' st_alarm is called only for WARNING or DOWN, while the flags are still set.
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
            ' The reset below must follow the counters, because the counters read gtwa and gtdn.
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
    ''' Rates the PCI slots for slot csens from diastatus alone, and reports on the PICTUREBOX27
    ''' tooltip.
    ''' </summary>
    Private Sub pr_pci(ByVal csens As Integer)
        Try
            no_sens = csens
            sntem = 0

            sen_lmsg(csens) = "Not Detected"
            probe_pci()
            If fno >= 0 Then
                For ix = 0 To fno
                    ' One diastatus value can match only one of 2, 6 or 12. The loop still stops
                    ' at the first down item.
                    If diastatus(ix) = 2 Then
                        ststate = 2

                    End If
                    If diastatus(ix) = 6 Then
                        ststate = 1

                    End If
                    If diastatus(ix) = 12 Then
                        ststate = 10

                    End If
                    ' Because ststate carries over between items, a 6 on an earlier slot keeps
                    ' gtwa raised even if later slots report 2. Only a later 12 switches the
                    ' result to DOWN.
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


                ' If every matching slot has diastatus 2, ststate ends at 2 and the PCI slots
                ' report UP.
                sen_status(csens) = "UP"
                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox27, "The PCI slots are not detected.")

                End If
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "PCI slots WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox27, sen_lmsg(no_sens))

                End If
                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "PCI slots DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox27, sen_lmsg(no_sens))

                End If


                no_sens = csens
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "The PCI slots are working properly."


                    ' fno = 0 means one slot was rated, so the singular text replaces the plural.
                    If fno = 0 Then
                        sen_lmsg(csens) = "The PCI slot is working properly."

                    End If
                    sen_alarm(csens) = 0
                    sen_em(csens) = 0

                    diag_up = diag_up + 1
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox27, sen_lmsg(no_sens))
                End If
                ' The alarm is raised only for WARNING or DOWN, before the flags are cleared
                ' below.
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
            ' After clr_ratings the scratch fields are cleared, so the next routine's loop starts
            ' from ststate 0 with both flags down.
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


End Class
