' Runs one of several grouped hardware scans and shows the results on this form. picStart_Click
' clears the result widgets, starts Timer1 and calls one scan routine chosen by s_typ. When that
' routine returns, it stops the timer and sets the summary text and tray icon. scan_ports and
' scan_drives each rebuild the shared sen_* arrays with a fixed sensor list, write a start log
' entry and call one probe routine per sensor, passing its slot index. A second pass then paints a
' status icon and message row for each sensor. All of this works through form-level fields such as
' sens_total, sen_status, sen_lmsg, diag_warn, diag_down and itno, so the arrays must be filled
' before any probe runs.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private Sub PictureBox4a_Click(sender As Object, e As EventArgs) Handles PictureBox4a.Click

    End Sub
    Private Sub picmemu_Click(sender As Object, e As EventArgs) Handles picmemu.Click
        ' Opens the context menu anchored to picmemu with a y offset equal to its height, so the
        ' menu drops from the picture's bottom edge.
        ContextMenuStrip1.Show(picmemu, 0, picmemu.Height)
    End Sub

    Private Sub picmemu_MouseEnter(sender As Object, e As EventArgs) Handles picmemu.MouseEnter
        ' PictureBox4b holds the hover image and PictureBox4a holds the normal one, so those two
        ' boxes act as image stores for this hover swap.
        picmemu.Image = PictureBox4b.Image
    End Sub

    Private Sub picmemu_MouseLeave(sender As Object, e As EventArgs) Handles picmemu.MouseLeave
        picmemu.Image = PictureBox4a.Image
    End Sub
    ''' <summary>
    ''' Hides every warning and down indicator, puts the counter labels back to "0" and zeroes the
    ''' diag_* counters, so indicators from an earlier scan don't linger into the next one.
    ''' </summary>
    Private Sub hd_alarm()
        err_pos = 0
        lblgr.Visible = False
        Button4.Visible = False
        lbl_warn.Text = "0"
        PictureBox6.Visible = False
        Label12.Visible = False
        lbl_warn.Visible = False
        Label21.Text = ""
        Label21.Visible = False
        lbl_down.Text = "0"
        lbl_down.Visible = False
        PictureBox4.Visible = False
        Label13.Visible = False
        Label21.Text = ""
        Label21.Visible = False
        PictureBox6.Visible = False
        diag_up = 0
        diag_warn = 0
        diag_down = 0
    End Sub

    Private Sub Panel8_Paint(sender As Object, e As PaintEventArgs) Handles Panel8.Paint

    End Sub

    ''' <summary>
    ''' Selects scan type 4, which picStart_Click dispatches to scan_bios, and resets the progress
    ''' display; this handler doesn't start a scan, only picStart_Click does. Width 36 is the same
    ''' empty-bar width that picStart_Click sets.
    ''' </summary>
    Private Sub Panel8_Click(sender As Object, e As EventArgs) Handles Panel8.Click
        lblug.Visible = False
        s_typ = 4
        Panel1.Visible = True
        PanelB.Visible = False
        c_perc = 0
        lblpercent.Text = "0 %"
        lbl_warn.Text = "0"
        lbl_down.Text = "0"
        itno = 0
        lblitemno.Text = ""
        lblscan.Text = ""
        picpercent.Width = 36
        lbltime.Text = ""
        sec = 0
        lbldet.Text = ""
        Label21.Visible = False
        ' Some of the resets above are repeated inside hd_alarm; barreset runs last.
        hd_alarm()
        barreset()
    End Sub
    Private Sub create_cust()


    End Sub

    ''' <summary>
    ''' Resets the display, runs the scan selected by s_typ synchronously on the UI thread, then
    ''' picks the summary text and tray icon from the warning and down counts the scan wrote into
    ''' lbl_warn and lbl_down.
    ''' </summary>
    Private Sub picStart_Click(sender As Object, e As EventArgs) Handles picStart.Click

        lblug.Visible = False
        ' Loads the tray icon from the "pdc_smallw2" resource while the scan runs; one of three
        ' result icons replaces it at the end.
        NotifyIcon1.Icon = My.Resources.ResourceManager.GetObject("pdc_smallw2")

        ' This block repeats the resets in hd_alarm, apart from hiding PictureBox6 a second time.
        err_pos = 0
        lblgr.Visible = False
        Button4.Visible = False
        lbl_warn.Text = "0"
        PictureBox6.Visible = False
        Label12.Visible = False
        lbl_warn.Visible = False
        Label21.Text = ""
        Label21.Visible = False
        lbl_down.Text = "0"
        lbl_down.Visible = False
        PictureBox4.Visible = False
        Label13.Visible = False
        Label21.Text = ""
        Label21.Visible = False
        diag_up = 0
        diag_warn = 0
        diag_down = 0

        c_perc = 0
        lblpercent.Text = "0 %"
        lbl_warn.Text = "0"
        lbl_down.Text = "0"
        itno = 0
        lblitemno.Text = itno
        lblscan.Text = ""
        picpercent.Width = 36
        lbltime.Text = ""
        sec = 0
        lbldet.Text = ""
        ' The DoEvents after starting the timer lets the cleared labels repaint before the scan
        ' blocks the message loop.
        Timer1.Enabled = True
        Timer1.Start()
        System.Windows.Forms.Application.DoEvents()

        err_count = 0
        ' Only one branch can match. If s_typ is outside 1 to 6, no scan runs, both labels stay
        ' "0" and the "0 problems" summary is shown.
        If s_typ = 1 Then
            scan_all()
        End If
        If s_typ = 2 Then
            create_custom()
        End If
        If s_typ = 3 Then
            scan_drives()
        End If
        If s_typ = 4 Then
            scan_bios()
        End If
        If s_typ = 5 Then
            scan_mskey()
        End If
        If s_typ = 6 Then
            scan_ports()
        End If

        ' The timer stops only after the scan routine returns, because the scan runs
        ' synchronously.
        Timer1.Enabled = False
        Timer1.Stop()
        System.Windows.Forms.Application.DoEvents()
        pagno = 1

        ' The comparison is against the string "0", because the scan routines copy diag_warn and
        ' diag_down into these labels as text.
        If lbl_warn.Text <> "0" Then
            PictureBox6.Visible = True
            Label12.Visible = True
            lbl_warn.Visible = True
            Label21.Text = "Zenvetix PC Diagnostics detected the following-"
            Label21.Visible = True
            lblgr.Visible = True
            Button4.Visible = True
            NotifyIcon1.Icon = My.Resources.ResourceManager.GetObject("pdc_w2")
        End If

        ' If there are both warnings and downs, this block runs second, so the tray shows the
        ' "pdc_d2" icon rather than "pdc_w2".
        If lbl_down.Text <> "0" Then
            PictureBox4.Visible = True
            Label13.Visible = True
            Label21.Text = "Zenvetix PC Diagnostics detected the following-"
            Label21.Visible = True
            lblgr.Visible = True
            Button4.Visible = True
            NotifyIcon1.Icon = My.Resources.ResourceManager.GetObject("pdc_d2")
        End If

        ' This branch applies only when both counts are "0", which rules out both blocks above.
        If lbl_warn.Text = "0" And lbl_down.Text = "0" Then
            Label21.Text = "Zenvetix PC Diagnostics detected 0 problems with PC hardware..."
            Label21.Visible = True
            NotifyIcon1.Icon = My.Resources.ResourceManager.GetObject("pdc_u2")
        End If

        picStart.Visible = True
        PictureBox7.Visible = False

        ' The Hardware menu item is enabled again only when prw is True.
        If prw = True Then
            HardwareToolStripMenuItem.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Probes four port-related sensors (ids 126, 150, 142, 146) in that order, then shows each
    ''' one's status in rows 1 to 4 of the result panel.
    ''' </summary>
    Private Sub scan_ports()

        barreset()
        ' 36 is used only as the array bound here: ReDim x(36) gives indices 0 to 36, which is
        ' more than the four slots filled below.
        sens_total = 36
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
        ' sens_total now becomes the fill index. Each block writes one slot and then increments
        ' it, so after the four blocks it holds 4.
        sens_total = 0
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
        ' These lines write the same ids again and set the loop bound to four, the number of slots
        ' filled above.
        sen_id(0) = 126
        sen_id(1) = 150
        sen_id(2) = 142
        sen_id(3) = 146
        sens_total = 4
        diag_up = 0
        diag_warn = 0
        diag_down = 0
        c_perc = 0
        lblpercent.Text = "0 %"
        lbl_warn.Text = "0"
        lbl_down.Text = "0"
        lblitemno.Text = ""
        lblscan.Text = ""
        ' The log_* fields carry the start record into save_log, so they are all assigned before
        ' the call.
        log_parent = lprobe
        log_lmsg = "Ports Diagnostic scan started."
        log_status = "UP"
        log_name = "Ports"
        logcode = "Scan"
        save_log()

        mnwmi = ""
        tmpwmi = ""
        glwmi = ""
        ' senc is a Single used both as the loop counter and as an array index. Steps of 1 from 0
        ' to 3 are exact, and Visual Basic converts the index to an integer.
        Dim senc As Single
        For senc = 0 To sens_total - 1
            ' On Error Resume Next applies to the rest of the procedure, so a failing probe or
            ' control update moves on to the next statement instead of ending the scan.
            On Error Resume Next
            ' diag_stop is checked before each sensor, so a stop request takes effect between
            ' probes, not during one. The DoEvents below lets queued UI events run between probes.
            If diag_stop = True Then
                diagstop()
                Exit For
            End If
            ' senuse and SystemName are form-level, so they name the current sensor while its
            ' probe runs.
            senuse = sen_id(senc)
            SystemName = sen_parent(senc)
            System.Windows.Forms.Application.DoEvents()
            On Error Resume Next

            ' Each case passes its slot index to its probe and advances itno. picpercent's width
            ' is set only after the serial probe (397) and the USB probe (487).
            Select Case sen_id(senc)
                Case 126
                    pr_ethernet(senc)
                    itno = itno + 1
                    lblitemno.Text = itno
                    lblscan.Text = "PC Ethernet Diagnostics"
                Case 150
                    pr_1394(senc)
                    itno = itno + 1
                    lblitemno.Text = itno
                    lblscan.Text = "PC FireWire Diagnostics"
                Case 142
                    pr_serial(senc)
                    itno = itno + 1
                    lblitemno.Text = itno
                    lblscan.Text = "PC Serial Diagnostics"
                    picpercent.Width = 397
                Case 146
                    pr_usb(senc)
                    itno = itno + 1
                    lblitemno.Text = itno
                    lblscan.Text = "PC USB Diagnostics"
                    picpercent.Width = 487


            End Select
        Next
        ' A counter label becomes visible only when at least one sensor hit that state.
        If diag_warn >= 1 Then
            lbl_warn.Visible = True
        End If

        If diag_down >= 1 Then
            lbl_down.Visible = True
        End If



        ' 100 % is shown even when the loop ended early through diag_stop.
        lblpercent.Text = "100 %"
        ' The integer counters become strings here; picStart_Click compares them with "0"
        ' afterwards.
        lbl_warn.Text = diag_warn
        lbl_down.Text = diag_down
        didone = True
        ' Each sensor id has a fixed row. The status picks the image list: ImageList4 for UP,
        ' ImageList3 for WARNING, ImageList2 for DOWN and ImageList1 for ND. The image index is
        ' the same in all four lists, for example 8 for Ethernet. Any other status string leaves
        ' the row's previous image.
        For senc = 0 To (sens_total - 1)
            On Error Resume Next
            Select Case sen_id(senc)
                Case 126
                    If sen_status(senc) = "UP" Then
                        picu1.Image = ImageList4.Images.Item(8)
                    End If
                    If sen_status(senc) = "WARNING" Then
                        picu1.Image = ImageList3.Images.Item(8)
                    End If
                    If sen_status(senc) = "DOWN" Then
                        picu1.Image = ImageList2.Images.Item(8)
                    End If
                    If sen_status(senc) = "ND" Then
                        picu1.Image = ImageList1.Images.Item(8)
                    End If

                    lblm1.Text = sen_lmsg(senc)
                    lbla1.Text = "PC Ethernet Diagnostics"
                    lbla1.Visible = True
                    lblm1.Visible = True
                    picu1.Visible = True
                Case 150
                    If sen_status(senc) = "UP" Then
                        picu2.Image = ImageList4.Images.Item(34)
                    End If
                    If sen_status(senc) = "WARNING" Then
                        picu2.Image = ImageList3.Images.Item(34)
                    End If
                    If sen_status(senc) = "DOWN" Then
                        picu2.Image = ImageList2.Images.Item(34)
                    End If
                    If sen_status(senc) = "ND" Then
                        picu2.Image = ImageList1.Images.Item(34)
                    End If
                    lblm2.Text = sen_lmsg(senc)
                    lbla2.Text = "PC FireWire Diagnostics"
                    lbla2.Visible = True
                    lblm2.Visible = True
                    picu2.Visible = True
                Case 142
                    lblm3.Text = sen_lmsg(senc)
                    lbla3.Text = "PC Serial Diagnostics"
                    If sen_status(senc) = "UP" Then
                        picu3.Image = ImageList4.Images.Item(19)
                    End If
                    If sen_status(senc) = "WARNING" Then
                        picu3.Image = ImageList3.Images.Item(19)
                    End If
                    If sen_status(senc) = "DOWN" Then
                        picu3.Image = ImageList2.Images.Item(19)
                    End If
                    If sen_status(senc) = "ND" Then
                        picu3.Image = ImageList1.Images.Item(19)
                    End If
                    lbla3.Visible = True
                    lblm3.Visible = True
                    picu3.Visible = True
                Case 146
                    lblm4.Text = sen_lmsg(senc)
                    lbla4.Text = "PC USB Diagnostics"

                    If sen_status(senc) = "UP" Then
                        picu4.Image = ImageList4.Images.Item(24)
                    End If
                    If sen_status(senc) = "WARNING" Then
                        picu4.Image = ImageList3.Images.Item(24)
                    End If
                    If sen_status(senc) = "DOWN" Then
                        picu4.Image = ImageList2.Images.Item(24)
                    End If
                    If sen_status(senc) = "ND" Then
                        picu4.Image = ImageList1.Images.Item(24)
                    End If
                    lbla4.Visible = True
                    lblm4.Visible = True
                    picu4.Visible = True
            End Select

            On Error Resume Next
        Next


    End Sub


    ''' <summary>
    ''' Probes three drive sensors (ids 124, 125, 141), using the same fill, probe and paint steps
    ''' as scan_ports, and fills result rows 1 to 3; row 4 isn't touched here.
    ''' </summary>
    Private Sub scan_drives()
        barreset()
        ' This ReDim gives indices 0 to 36, of which only slots 0 to 2 are filled.
        sens_total = 36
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
        sens_total = 0
        sen_id(sens_total) = 124
        sen_name(sens_total) = "PC DVD Diagnostics"
        sen_parent(sens_total) = "PC Diagnostics"
        sen_priority(sens_total) = 1
        sen_status(sens_total) = "ND"
        sen_probegrp(sens_total) = ""
        sen_em(sens_total) = 0
        sen_mail(sens_total) = 0
        sen_pause(sens_total) = 0
        sen_alarm(sens_total) = 0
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
        ' These lines repeat the ids written above and set the loop bound to the three slots that
        ' were filled.
        sen_id(0) = 124
        sen_id(1) = 125
        sen_id(2) = 141
        sens_total = 3
        diag_up = 0
        diag_warn = 0
        diag_down = 0
        c_perc = 0
        lblpercent.Text = "0 %"
        lbl_warn.Text = "0"
        lbl_down.Text = "0"
        ' Unlike scan_ports, this shows the current itno rather than clearing the label. itno
        ' isn't reset here, so item numbers continue from the caller's value, which picStart_Click
        ' sets to 0.
        lblitemno.Text = itno
        lblscan.Text = ""
        log_parent = lprobe
        log_lmsg = "Drives Diagnostic scan started."
        log_status = "UP"
        log_name = "Drives"
        logcode = "Scan"
        save_log()

        mnwmi = ""
        tmpwmi = ""
        glwmi = ""
        Dim senc As Single
        ' The stop check, the shared-field setup and DoEvents work the same way as in the port
        ' loop.
        For senc = 0 To sens_total - 1
            On Error Resume Next
            If diag_stop = True Then
                diagstop()
                Exit For
            End If
            senuse = sen_id(senc)
            SystemName = sen_parent(senc)
            System.Windows.Forms.Application.DoEvents()
            On Error Resume Next

            ' The bar width is set to 38 after the fixed-drive probe and to 666 after the SCSI
            ' probe; nothing sets it after the DVD probe.
            Select Case sen_id(senc)
                Case 124
                    pr_cd(senc)
                    itno = itno + 1
                    lblitemno.Text = itno
                    lblscan.Text = "PC DVD Diagnostics"
                Case 125
                    pr_diskdrive(senc)
                    itno = itno + 1
                    lblitemno.Text = itno
                    lblscan.Text = "PC Fixed Drive Diagnostics"
                    picpercent.Width = 38
                Case 141
                    pr_scsi(senc)
                    itno = itno + 1
                    lblitemno.Text = itno
                    lblscan.Text = "PC SCSI Diagnostics"
                    picpercent.Width = 666


            End Select
        Next
        ' Shown only when the probes counted at least one warning or down.
        If diag_warn >= 1 Then
            lbl_warn.Visible = True
        End If

        If diag_down >= 1 Then
            lbl_down.Visible = True
        End If



        lblpercent.Text = "100 %"
        lbl_warn.Text = diag_warn
        lbl_down.Text = diag_down
        didone = True
        ' The same status-to-image-list mapping as in scan_ports. The image indices are 31 for
        ' DVD, 23 for fixed drives and 18 for SCSI.
        For senc = 0 To (sens_total - 1)
            On Error Resume Next
            Select Case sen_id(senc)
                Case 124
                    If sen_status(senc) = "UP" Then
                        picu1.Image = ImageList4.Images.Item(31)
                    End If
                    If sen_status(senc) = "WARNING" Then
                        picu1.Image = ImageList3.Images.Item(31)
                    End If
                    If sen_status(senc) = "DOWN" Then
                        picu1.Image = ImageList2.Images.Item(31)
                    End If
                    If sen_status(senc) = "ND" Then
                        picu1.Image = ImageList1.Images.Item(31)
                    End If
                    lbla1.Text = "PC DVD Diagnostics"
                    lblm1.Text = sen_lmsg(senc)
                    lbla1.Visible = True
                    lblm1.Visible = True
                    picu1.Visible = True
                Case 125
                    If sen_status(senc) = "UP" Then
                        picu2.Image = ImageList4.Images.Item(23)
                    End If
                    If sen_status(senc) = "WARNING" Then
                        picu2.Image = ImageList3.Images.Item(23)
                    End If
                    If sen_status(senc) = "DOWN" Then
                        picu2.Image = ImageList2.Images.Item(23)
                    End If
                    If sen_status(senc) = "ND" Then
                        picu2.Image = ImageList1.Images.Item(23)
                    End If
                    lbla2.Text = "PC Fixed Drive Diagnostics"
                    lblm2.Text = sen_lmsg(senc)
                    lbla2.Visible = True
                    lblm2.Visible = True
                    picu2.Visible = True
                Case 141
                    lblm3.Text = sen_lmsg(senc)
                    lbla3.Text = "PC SCSI Diagnostics"
                    If sen_status(senc) = "UP" Then
                        picu3.Image = ImageList4.Images.Item(18)
                    End If
                    If sen_status(senc) = "WARNING" Then
                        picu3.Image = ImageList3.Images.Item(18)
                    End If
                    If sen_status(senc) = "DOWN" Then
                        picu3.Image = ImageList2.Images.Item(18)
                    End If
                    If sen_status(senc) = "ND" Then
                        picu3.Image = ImageList1.Images.Item(18)
                    End If
                    lbla3.Visible = True
                    lblm3.Visible = True
                    picu3.Visible = True

            End Select

            On Error Resume Next
        Next


    End Sub
End Class
