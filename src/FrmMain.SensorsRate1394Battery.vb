' Builds a fixed table of diagnostic sensors in shared parallel arrays, and runs two probes that
' turn per-device status codes into a sensor status, message and tooltip. ld_sensors fills the
' arrays by slot, so all fields of one sensor share one index, and sens_total ends as the count of
' filled slots. pr_1394 and pr_battery each call a probe routine and then read fno and the four
' dia* code arrays. They fold those codes into ststate and the gtwa/gtdn flags, and then update
' sen_status, sen_lmsg, the diag_* counters and a picture box tooltip. Both routines reset that
' shared scan state before calling create_out, so the next probe starts from zero.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the sensor catalogue; it has to run before pr_1394 or pr_battery, because those write
    ''' into sen_lmsg, sen_status and the other arrays at the slot they are given.
    ''' </summary>
    Private Sub ld_sensors()
        ' Used first as the upper bound for ReDim; VB arrays run from 0 to the bound, so each
        ' array gets 37 slots (0 to 36), more than the 32 entries written below.
        sens_total = 36
        Try  'Loading Resource Sensors
            ' ReDim without Preserve discards earlier contents, so calling this again wipes every
            ' status, message and date value that earlier scans gathered.
            ReDim err_status(sens_total)
            ReDim err_msg(sens_total)
            ReDim err_item(sens_total)
            ReDim sen_id(sens_total)
            ReDim sen_name(sens_total)
            ReDim sen_parent(sens_total)
            ReDim sen_alarm(sens_total)
            ReDim sen_priority(sens_total)
            ReDim sen_status(sens_total)
            ReDim sen_probegrp(sens_total)
            ReDim sen_trigger(sens_total)
            ReDim sen_em(sens_total)
            ReDim sen_mail(sens_total)
            ReDim sen_lmsg(sens_total)
            ReDim sen_scandate(sens_total)
            ReDim sen_pause(sens_total)
            ReDim sen_downdate(sens_total)
            ReDim sen_lupdate(sens_total)
            ReDim sen_last(sens_total)
            ReDim sen_dgnos(sens_total)

            ' From here sens_total is both the slot being written and the running count; each
            ' block ends by bumping it, so it finishes at 32, the number of sensors loaded, and
            ' slots 32 to 36 keep their default values.
            sens_total = 0

            ' sen_id is stored separately and is not the slot index: slot 0 holds 124, slot 4
            ' holds 150.
            sen_id(sens_total) = 124
            sen_name(sens_total) = "PC DVD Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            ' Every sensor starts as "ND", the same status the probes set when nothing is found,
            ' with its em, mail, pause and alarm values cleared to 0.
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            ' This increment is what moves the next block to a new slot; a block added without it
            ' would overwrite the one before.
            sens_total = sens_total + 1

            sen_id(sens_total) = 125
            sen_name(sens_total) = "PC Fixed Drive Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 126
            sen_name(sens_total) = "PC Ethernet Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 127
            sen_name(sens_total) = "PC Fan Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            ' Ids are not in ascending order (150 follows 127), so the arrays keep only slot
            ' order.
            sen_id(sens_total) = 150
            sen_name(sens_total) = "PC FireWire Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 129
            sen_name(sens_total) = "PC Heat Pipe Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 131
            sen_name(sens_total) = "PC Keyboard Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 151
            sen_name(sens_total) = "PC IDE Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 133
            sen_name(sens_total) = "PC System Memory Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 134
            sen_name(sens_total) = "PC Motherboard Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 135
            sen_name(sens_total) = "PC Desktop Monitor Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 136
            sen_name(sens_total) = "PC Parallel Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 137
            sen_name(sens_total) = "PC P.C.I Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 138
            sen_name(sens_total) = "PC PCMCIA Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 139
            sen_name(sens_total) = "PC Pointing Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 140
            sen_name(sens_total) = "PC Refrigeration Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 154
            sen_name(sens_total) = "PC Wireless Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 142
            sen_name(sens_total) = "PC Serial Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 143
            sen_name(sens_total) = "PC Sound Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 153
            sen_name(sens_total) = "PC Video Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 145
            sen_name(sens_total) = "PC Temperature Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 146
            sen_name(sens_total) = "PC USB Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 152
            sen_name(sens_total) = "PC InfraRed Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 122
            sen_name(sens_total) = "PC Battery Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 123
            sen_name(sens_total) = "PC BIOS Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 121
            sen_name(sens_total) = "PC CPU Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 159
            sen_name(sens_total) = "PC Power Supply Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 109
            sen_name(sens_total) = "PC Cache Memory Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 114
            sen_name(sens_total) = "PC DMA Channel Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 141
            sen_name(sens_total) = "PC SCSI Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 110
            sen_name(sens_total) = "PC SMBIOS Memory Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            sen_id(sens_total) = 112
            sen_name(sens_total) = "PC Voltage Probe Diagnostics"
            sen_parent(sens_total) = "PC Diagnostics"
            sen_priority(sens_total) = 1
            sen_status(sens_total) = "ND"
            sen_probegrp(sens_total) = ""
            sen_em(sens_total) = 0
            sen_mail(sens_total) = 0
            sen_pause(sens_total) = 0
            sen_alarm(sens_total) = 0
            sens_total = sens_total + 1

            ' Prints the loaded count (32) to debug output; Debug calls are compiled only in
            ' builds that define DEBUG.
            Debug.Print(sens_total)

        Catch ex As Exception
            ' Any exception while filling the arrays lands here and is recorded as code 5850;
            ' lgRec holds that code so the same value goes to both logcode and log_group.
            Dim lgRec As String
            lgRec = "5850"
            ' save_log takes no arguments, so every log_* field it may read has to be set before
            ' the call below.
            log_date = Now
            log_parent = lprobe
            log_lmsg = "Error: 5850. Sensors failed to load."
            log_status = "DOWN"
            log_name = "Probe"
            logcode = "5850"
            sntem = 0
            log_group = lgRec
            Call save_log()

            ' These dlog_* values are set after save_log returns and remain in the shared fields
            ' once the method exits.
            dlog_parent = lprobe
            dlog_lmsg = "Error: 5850. Sensors failed to load. "
            dlog_status = "DOWN"
            dlogcode = lgRec
            sntem = 0
            log_group = lgRec
        End Try
    End Sub

    ''' <summary>
    ''' Probes the FireWire devices and records the result in slot csens of the arrays sized by
    ''' ld_sensors.
    ''' </summary>
    Private Sub pr_1394(csens As Integer)
        Dim cry As Integer
        Try
            ' no_sens mirrors csens, so the tooltip calls below, which read sen_lmsg(no_sens),
            ' show the message just written to sen_lmsg(csens).
            no_sens = csens
            sntem = 0
            ' This default message survives only if the scan never overwrites it, for example when
            ' fno is negative or ststate stays 0.
            sen_lmsg(csens) = "Not Detected"
            ' Nothing is passed to probe_1394; the scan below reads fno and the four dia* arrays
            ' after it returns.
            probe_1394()
            ' fno is treated as the last device index, so 0 means one device; a negative value
            ' skips the scan, leaves sen_status unchanged and sets only the "Not Detected"
            ' message.
            If fno >= 0 Then
                For cry = 0 To fno
                    ' Each of the four code arrays is checked for 2, then 6, then 12, so within
                    ' one device the last match wins: 12 overrides 6, which overrides 2. Example:
                    ' Availability 6 and StatusInfo 12 on the same device end with ststate 10.
                    If diaConfigManagerErrorCode(cry) = 2 Then ststate = 2
                    If diaAvailability(cry) = 2 Then ststate = 2
                    If diaStatusInfo(cry) = 2 Then ststate = 2
                    If diastatus(cry) = 2 Then ststate = 2

                    ' A 6 in any of the four codes sets ststate to 1, which the flag step below
                    ' turns into a warning.
                    If diaConfigManagerErrorCode(cry) = 6 Then ststate = 1
                    If diaAvailability(cry) = 6 Then ststate = 1
                    If diaStatusInfo(cry) = 6 Then ststate = 1
                    If diastatus(cry) = 6 Then ststate = 1

                    ' A 12 sets ststate to 10, the down case; it is checked last, so a 2 or a 6 on
                    ' the same device cannot replace it.
                    If diaConfigManagerErrorCode(cry) = 12 Then ststate = 10
                    If diaAvailability(cry) = 12 Then ststate = 10
                    If diaStatusInfo(cry) = 12 Then ststate = 10
                    If diastatus(cry) = 12 Then ststate = 10

                    ' ststate is not reset per device, so a 2 from an earlier device carries
                    ' forward. Example: device 0 Availability 2, device 1 StatusInfo 6 gives
                    ' ststate 1 and gtwa True. The loop goes on, and stops only at a down device.
                    If ststate = 1 Then gtwa = True
                    ' ststate 2 sets neither flag, so a device reporting only 2 counts as UP
                    ' rather than as a warning; once gtwa is True it stays True even if a later
                    ' device moves ststate back to 2.
                    If ststate = 10 Then gtdn = True

                    ' Down outranks warning: a down device clears any warning raised by earlier
                    ' devices and ends the scan, so later devices are not read.
                    If gtdn = True Then gtwa = False
                    If gtdn = True Then Exit For
                Next cry

                ' UP is the default once any code has matched; the branches below replace it with
                ' ND, WARNING or DOWN.
                sen_status(csens) = "UP"
                ' ststate stays 0 only when no device reported 2, 6 or 12 in any code, and that is
                ' treated as not detected: the message stays "Not Detected" and no diag_* counter
                ' changes.
                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ' ToolTipIcon belongs to the whole ToolTip1 component, not to PictureBox19, so
                    ' every tooltip of ToolTip1 shows the icon set by whichever probe ran last.
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox19, "FireWire not detected.")
                End If

                ' The loop clears gtwa whenever it sets gtdn, so the two are never both True here
                ' and at most one of these two branches runs.
                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "FireWire WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox19, sen_lmsg(no_sens))
                End If

                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "FireWire DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox19, sen_lmsg(no_sens))
                End If

                ' no_sens already holds csens from the start of the Try; it is set again before
                ' the UP branch reads sen_lmsg(no_sens).
                no_sens = csens
                ' Only the UP case stamps sen_scandate with sen_date and clears sen_alarm and
                ' sen_em; WARNING and DOWN results keep the scan date and alarm values they had
                ' before.
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "FireWire devices are working properly."
                    ' Picks the singular message when fno is 0, meaning exactly one device was
                    ' scanned. Example: fno 2 scans three devices and keeps the plural text.
                    If fno = 0 Then sen_lmsg(csens) = "FireWire is working properly."
                    sen_alarm(csens) = 0
                    sen_em(csens) = 0
                    diag_up = diag_up + 1
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox19, sen_lmsg(no_sens))
                End If
                ' st_alarm is called with the same slot only for WARNING or DOWN, and only after
                ' sen_status and sen_lmsg are final for this scan.
                If gtwa = True Or gtdn = True Then Call st_alarm(csens)
            End If

            ' These counters sit outside the fno check, but both flags are cleared at the end of
            ' this routine and in its Catch, so they are True here only when this scan set them.
            If gtwa = True Then diag_warn = diag_warn + 1
            If gtdn = True Then diag_down = diag_down + 1


            ' Shared scan state is reset here rather than at the start, so the next probe relies
            ' on this call leaving fno, the flags and ststate at zero; skipping this would carry a
            ' warning or down result into the next sensor.
            Call clr_ratings()
            fno = 0
            gtwa = False
            gtdn = False
            ststate = 0
            mnwmi = ""
            tmpwmi = ""
            glwmi = ""

            ' tmpcolr is zeroed with the other shared values before create_out, the same as on the
            ' Catch path below.
            tmpcolr = 0
            ' create_out takes no arguments, so last_csens and the other fields it may read have to be
            ' set before it is called.
            last_csens = csens
            create_out()
        Catch
            ' On any exception the sensor is reported as not detected: the flags and ststate are
            ' cleared so the failure cannot leak into the next sensor, and create_out is still
            ' called for this slot.
            no_sens = csens
            gtwa = False
            gtdn = False
            ststate = 0
            mnwmi = ""
            tmpwmi = ""
            glwmi = ""
            tmpcolr = 0
            ' This overwrites any partial result, so a probe that threw after setting WARNING or
            ' DOWN still ends as "ND".
            sen_status(csens) = "ND"
            sen_lmsg(csens) = "Not Detected"
            create_out()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same scan as pr_1394 for the battery (UPS) probe and writes to PictureBox8; the
    ''' code checks, flag rules and reset order are identical, so the two routines should be kept in
    ''' step when either changes.
    ''' </summary>
    Private Sub pr_battery(csens As Integer)
        Dim cry As Integer
        Try
            no_sens = csens
            sntem = 0
            sen_lmsg(csens) = "Not Detected"
            ' As with probe_1394, nothing is passed in; fno and the four dia* arrays read below
            ' are taken as this probe's results.
            probe_battery()
            If fno >= 0 Then
                For cry = 0 To fno
                    ' The same precedence applies per device: 12 over 6 over 2. Example: device 0
                    ' with diastatus 2 and device 1 with ConfigManagerErrorCode 12 give ststate 10
                    ' and gtdn True, and the loop ends at device 1.
                    If diaConfigManagerErrorCode(cry) = 2 Then ststate = 2
                    If diaAvailability(cry) = 2 Then ststate = 2
                    If diaStatusInfo(cry) = 2 Then ststate = 2
                    If diastatus(cry) = 2 Then ststate = 2

                    If diaConfigManagerErrorCode(cry) = 6 Then ststate = 1
                    If diaAvailability(cry) = 6 Then ststate = 1
                    If diaStatusInfo(cry) = 6 Then ststate = 1
                    If diastatus(cry) = 6 Then ststate = 1

                    If diaConfigManagerErrorCode(cry) = 12 Then ststate = 10
                    If diaAvailability(cry) = 12 Then ststate = 10
                    If diaStatusInfo(cry) = 12 Then ststate = 10
                    If diastatus(cry) = 12 Then ststate = 10

                    ' As in pr_1394, ststate carries over between devices; only 1 and 10 raise a
                    ' flag, and 2 alone leaves the sensor UP.
                    If ststate = 1 Then gtwa = True
                    If ststate = 10 Then gtdn = True

                    If gtdn = True Then gtwa = False
                    If gtdn = True Then Exit For
                Next cry

                sen_status(csens) = "UP"
                ' No matched code means not detected; the tooltip gets fixed text instead of
                ' sen_lmsg.
                If ststate = 0 Then
                    sen_status(csens) = "ND"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox8, "Battery (UPS) not detected.")
                End If

                If gtwa = True Then
                    sen_status(csens) = "WARNING"
                    sen_lmsg(csens) = "Battery (UPS) WARNING"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Warning
                    ToolTip1.SetToolTip(PictureBox8, sen_lmsg(no_sens))
                End If

                If gtdn = True Then
                    sen_status(csens) = "DOWN"
                    sen_lmsg(csens) = "Battery (UPS) DOWN"
                    ToolTip1.ToolTipIcon = ToolTipIcon.Error
                    ToolTip1.SetToolTip(PictureBox8, sen_lmsg(no_sens))
                End If

                no_sens = csens
                If sen_status(csens) = "UP" Then
                    sen_scandate(csens) = sen_date
                    sen_lmsg(csens) = "Batteries (UPS) are working properly."
                    ' Example: fno 0 means one battery was scanned and gives the singular text;
                    ' fno 1 means two and keeps the plural.
                    If fno = 0 Then sen_lmsg(csens) = "Battery (UPS) is working properly."
                    sen_alarm(csens) = 0
                    sen_em(csens) = 0
                    diag_up = diag_up + 1
                    ToolTip1.ToolTipIcon = ToolTipIcon.Info
                    ToolTip1.SetToolTip(PictureBox8, sen_lmsg(no_sens))
                End If
                ' Alarm handling is triggered only for WARNING or DOWN, after the status and
                ' message are final.
                If gtwa = True Or gtdn = True Then Call st_alarm(csens)
            End If

            ' Counted once per call: a DOWN result adds one to diag_down however many devices were
            ' scanned before the loop stopped.
            If gtwa = True Then diag_warn = diag_warn + 1
            If gtdn = True Then diag_down = diag_down + 1


            ' Reset before create_out so the next probe starts with fno 0, both flags False and
            ' ststate 0.
            Call clr_ratings()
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
            ' The failure path matches pr_1394: the sensor becomes ND with "Not Detected", and the
            ' shared flags are cleared before create_out.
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
