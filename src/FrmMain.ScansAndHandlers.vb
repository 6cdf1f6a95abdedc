' Runs two fixed hardware diagnostic scans and handles the form's menu, paging, message-browsing,
' custom-setting and device-registration events. Each scan method resizes the shared sen_* and
' err_* arrays, fills in a fixed set of entries with status "ND" and writes a start entry through
' save_log. It then calls the per-item probe routines and reads sen_status and sen_lmsg back to
' pick an image from one of four image lists and fill the result labels. The menu panels only
' store a choice in s_typ, and pica5_Click later acts on that value, while several handlers first
' check prw and show lblug when it is False. The forward, back and Button4 handlers share err_pos
' and err_count to step through messages shown by Shw_err.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a two-entry table, with keyboard id 131 at index 0 and pointing id 139 at index 1,
    ''' runs the matching probes in table order, then maps each entry's final status to an image.
    ''' The arrays get upper bound 36, so each has 37 slots, but only indices 0 and 1 are filled
    ''' here.
    ''' </summary>
    Private Sub scan_mskey()

        barreset()
        ' ReDim without Preserve clears every array listed below, so nothing from an earlier scan
        ' survives into this one.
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


        ' sens_total is reused as the write index while the table is filled. It is raised after
        ' each entry, so after two entries it equals the count 2.
        sens_total = 0
        sen_id(sens_total) = 131
        sen_name(sens_total) = "PC Keyboard Diagnostics"
        sen_parent(sens_total) = "PC Diagnostics"

        sen_priority(sens_total) = 1

        ' Every entry starts as "ND", and the display pass below has an image branch for "ND", so
        ' an item whose status is not changed by its probe still gets an image.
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

        sen_id(0) = 131
        sen_id(1) = 139

        ' The loops below run from 0 to sens_total - 1, which covers exactly indices 0 and 1.
        sens_total = 2
        ' The counters are zeroed here and read after the loop to fill lbl_warn and lbl_down, so
        ' the totals shown cover this scan alone.
        diag_up = 0
        diag_warn = 0
        diag_down = 0
        c_perc = 0
        lblpercent.Text = "0 %"
        lbl_warn.Text = "0"
        lbl_down.Text = "0"
        lblitemno.Text = itno
        lblscan.Text = ""
        ' save_log takes no arguments. These shared log fields are filled just before each call,
        ' so they must be set first.
        log_parent = lprobe
        log_lmsg = "Mouse Key Diagnostic scan started."
        log_status = "UP"
        log_name = "Mouse Key"
        logcode = "Scan"
        save_log()
        mnwmi = ""
        tmpwmi = ""
        glwmi = ""
        ' Each pass checks diag_stop first. A stop request therefore takes effect before the next
        ' item starts: diagstop is called and the loop is left, and the display pass below still
        ' runs.
        For i As Single = 0 To sens_total - 1
            ' With On Error Resume Next active, a runtime error raised inside a probe call makes
            ' execution resume at the next statement here. The item counter and labels are still
            ' updated and the loop goes on to the next entry.
            On Error Resume Next
            If diag_stop = True Then
                diagstop()
                Exit For
            End If
            senuse = sen_id(i)
            SystemName = sen_parent(i)
            ' DoEvents lets the form handle clicks and repaints between items while the scan runs
            ' on the UI thread, so diag_stop can change during the loop.
            Application.DoEvents()
            On Error Resume Next
            ' The probe is chosen by id rather than by index, so the order of the table decides
            ' the run order. Only the pointing branch sets the progress bar width, to 351, after
            ' the last item.
            Select Case sen_id(i)
                Case 131
                    pr_key(i)
                    itno = itno + 1
                    lblitemno.Text = itno
                    lblscan.Text = "PC Keyboard Diagnostics"
                Case 139
                    pr_pointing(i)
                    itno = itno + 1
                    lblitemno.Text = itno
                    lblscan.Text = "PC Pointing Diagnostics"
                    picpercent.Width = 351
            End Select


        Next

        mad = 0
        ' The empty Then branches leave the labels' visibility unchanged when a count is 0. They
        ' are only ever made visible here, never hidden.
        If diag_warn < 1 Then
        Else
            lbl_warn.Visible = True
        End If
        If diag_down < 1 Then
        Else
            lbl_down.Visible = True
        End If
        lblpercent.Text = "100 %"
        lbl_warn.Text = diag_warn
        lbl_down.Text = diag_down
        didone = True
        ' Second pass: the status picks the image list and the item picks the index in it.
        ' ImageList4 is used for "UP", ImageList3 for "WARNING", ImageList2 for "DOWN" and
        ' ImageList1 for "ND". For example, sen_status(0) = "DOWN" shows
        ' ImageList2.Images.Item(10) in picu1. Any other status leaves the picture's previous
        ' image in place.
        For i As Single = 0 To sens_total - 1

            On Error Resume Next
            Select Case sen_id(i)
                Case 131
                    If sen_status(i) = "UP" Then
                        picu1.Image = ImageList4.Images.Item(10)
                    End If
                    If sen_status(i) = "WARNING" Then
                        picu1.Image = ImageList3.Images.Item(10)
                    End If
                    If sen_status(i) = "DOWN" Then
                        picu1.Image = ImageList2.Images.Item(10)
                    End If
                    If sen_status(i) = "ND" Then
                        picu1.Image = ImageList1.Images.Item(10)
                    End If
                    ' sen_lmsg was cleared by the ReDim above, so this label shows only a message
                    ' written during this scan, or an empty text if none was written.
                    lblm1.Text = sen_lmsg(i)
                    lbla1.Text = "PC Keyboard Diagnostics"
                    lbla1.Visible = True
                    lblm1.Visible = True
                    picu1.Visible = True

                ' The pointing item uses image index 14 in each of the four lists, and the
                ' keyboard item uses 10.
                Case 139
                    If sen_status(i) = "UP" Then
                        picu2.Image = ImageList4.Images.Item(14)
                    End If
                    If sen_status(i) = "WARNING" Then
                        picu2.Image = ImageList3.Images.Item(14)
                    End If
                    If sen_status(i) = "DOWN" Then
                        picu2.Image = ImageList2.Images.Item(14)
                    End If

                    If sen_status(i) = "ND" Then
                        picu2.Image = ImageList1.Images.Item(14)
                    End If
                    lblm2.Text = sen_lmsg(i)
                    lbla2.Text = "PC Pointing Diagnostics"
                    lbla2.Visible = True
                    lblm2.Visible = True
                    picu2.Visible = True


            End Select
            On Error Resume Next
        Next

        lblpercent.Text = "100 %"
        lbl_warn.Text = diag_warn
        lbl_down.Text = diag_down
        didone = True

    End Sub
    ''' <summary>
    ''' Builds a three-entry table: memory id 133 at index 0, BIOS id 123 at index 1 and CPU id 121
    ''' at index 2. Unlike scan_mskey, it has no loop and no diag_stop check. Each probe is called
    ''' with a fixed index, so that index must match the table position filled below; for example,
    ''' pr_bios(1) pairs with sen_id(1) = 123.
    ''' </summary>
    Private Sub scan_bios()

        barreset()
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

        ' As in scan_mskey, sens_total serves as the write index and reaches 3 after the third
        ' increment.
        sens_total = 0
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
        diag_up = 0
        diag_warn = 0
        diag_down = 0
        c_perc = 0
        lblpercent.Text = "0 %"
        lbl_warn.Text = "0"
        lbl_down.Text = "0"
        lblitemno.Text = itno
        lblscan.Text = ""
        log_parent = lprobe
        log_lmsg = "BIOS CPU Memory Diagnostic scan started."
        log_status = "UP"
        log_name = "BIOS CPU Memory"
        logcode = "Scan"
        save_log()
        mnwmi = ""
        tmpwmi = ""
        glwmi = ""
        ' senuse and SystemName are set once, from entry 0, before all three probes. They still
        ' hold entry 0's values while pr_bios and pr_cpu run, which agrees with their own entries
        ' only because all three share the same parent text.
        On Error Resume Next
        senuse = sen_id(0)

        SystemName = sen_parent(0)

        Application.DoEvents()
        ' A runtime error in any probe resumes at the next statement, so the later probes and the
        ' display code still run.
        On Error Resume Next
        pr_systemmem(0)
        itno = itno + 1
        lblitemno.Text = itno
        lblscan.Text = "PC System Memory Diagnostics"
        ' The bar goes to 216 after the memory probe and to 576 after the BIOS probe. It is set to
        ' 576 again after the CPU probe, so it reaches its final width one item early.
        picpercent.Width = 216
        pr_bios(1)
        itno = itno + 1
        lblitemno.Text = itno
        lblscan.Text = "PC BIOS Diagnostics"
        picpercent.Width = 576
        pr_cpu(2)
        itno = itno + 1
        lblitemno.Text = itno
        lblscan.Text = "PC CPU Diagnostics"
        picpercent.Width = 576
        mad = 0
        ' As in scan_mskey, the warning and down labels are only made visible, never hidden,
        ' depending on the counts.
        If diag_warn < 1 Then
        Else
            lbl_warn.Visible = True
        End If
        If diag_down < 1 Then
        Else
            lbl_down.Visible = True
        End If
        lblpercent.Text = "100 %"
        lbl_warn.Text = diag_warn
        lbl_down.Text = diag_down
        didone = True


        On Error Resume Next
        ' Memory uses image index 12, BIOS uses 0 and CPU uses 7, each taken from the list that
        ' matches the entry's status, in the same status-to-list mapping as scan_mskey.
        If sen_status(0) = "UP" Then
            picu1.Image = ImageList4.Images.Item(12)
        End If
        If sen_status(0) = "WARNING" Then
            picu1.Image = ImageList3.Images.Item(12)
        End If
        If sen_status(0) = "DOWN" Then
            picu1.Image = ImageList2.Images.Item(12)
        End If
        If sen_status(0) = "ND" Then
            picu1.Image = ImageList1.Images.Item(12)
        End If

        lblm1.Text = sen_lmsg(0)
        lbla1.Text = "PC System Memory Diagnostics"
        lbla1.Visible = True
        lblm1.Visible = True
        picu1.Visible = True



        ' The label text is set before the image is chosen. The order has no effect, since both
        ' read only sen_* values that are already final.
        lblm2.Text = sen_lmsg(1)
        lbla2.Text = "PC BIOS Diagnostics"
        If sen_status(1) = "UP" Then
            picu2.Image = ImageList4.Images.Item(0)
        End If
        If sen_status(1) = "WARNING" Then
            picu2.Image = ImageList3.Images.Item(0)
        End If
        If sen_status(1) = "DOWN" Then
            picu2.Image = ImageList2.Images.Item(0)
        End If
        If sen_status(1) = "ND" Then
            picu2.Image = ImageList1.Images.Item(0)
        End If

        lbla2.Visible = True
        lblm2.Visible = True
        picu2.Visible = True
        lblm3.Text = sen_lmsg(2)
        lbla3.Text = "PC CPU Diagnostics"
        If sen_status(2) = "UP" Then
            picu3.Image = ImageList4.Images.Item(7)
        End If
        If sen_status(2) = "WARNING" Then
            picu3.Image = ImageList3.Images.Item(7)
        End If
        If sen_status(2) = "DOWN" Then
            picu3.Image = ImageList2.Images.Item(7)
        End If
        If sen_status(2) = "ND" Then
            picu3.Image = ImageList1.Images.Item(7)
        End If

        lbla3.Visible = True
        lblm3.Visible = True
        picu3.Visible = True

        On Error Resume Next
    End Sub
    ''' <summary>
    ''' Moves one page forward in whichever sheet shttyp names. With 1, pagno is raised and
    ''' upd_sheet is called. With 2, Ld_plog loads the next log page. The two blocks are
    ''' independent, and any other shttyp value does nothing.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        If shttyp = 1 Then
            pagno = pagno + 1
            upd_sheet()
        End If
        If shttyp = 2 Then
            ' lgdir is set before the end check. It is changed even when no further page is
            ' loaded.
            lgdir = 1
            ' Equal first and last texts are treated as the end of the log. For example, if both
            ' show the same entry, the handler returns without loading.
            If lblfirst.Text = lbllast.Text Then
                Exit Sub
            Else
                Ld_plog()

            End If

        End If
    End Sub


    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' sec is only ever raised here. The scan-panel handlers below set it back to 0 and clear
        ' lbltime, so the count restarts with each selection.
        sec = sec + 1
        lbltime.Text = sec & " Seconds"
    End Sub

    Private Sub Panel4_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel4.Paint

    End Sub

    ''' <summary>
    ''' Panel4, Panel13 and Panel7 only record a choice in s_typ (10, 12 or 14) and show the
    ''' matching highlight and description. Nothing runs until pica5 is clicked.
    ''' </summary>
    Private Sub Panel4_Click(sender As Object, e As System.EventArgs) Handles Panel4.Click
        s_typ = 10
        picselecta1.Visible = True
        Pic1a.Visible = True
        Label5a.Text = "P.C Hardware Status"
        Label6a.Text = "Scan P.C."
        Pic2a.Visible = False
        pic8a.Visible = False
        picselecta2.Visible = False
        picselecta3.Visible = False
    End Sub

    Private Sub Panel13_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel13.Paint

    End Sub

    Private Sub Panel13_Click(sender As Object, e As System.EventArgs) Handles Panel13.Click
        s_typ = 12

        picselecta3.Visible = False
        Pic2a.Visible = True
        Label5a.Text = "View PC diagnostic"
        Label6a.Text = "messages about this system."
        Pic1a.Visible = False
        pic8a.Visible = False
        picselecta2.Visible = True
        picselecta1.Visible = False
    End Sub

    Private Sub Panel7_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel7.Paint

    End Sub

    Private Sub Panel7_Click(sender As Object, e As System.EventArgs) Handles Panel7.Click
        s_typ = 14
        picselecta2.Visible = False
        Pic2a.Visible = False
        Label5a.Text = "Change custom scan settings...."
        Label6a.Text = "Setup a custom scan of PC hardware..."
        Pic1a.Visible = False
        pic8a.Visible = True
        picselecta1.Visible = False
        picselecta3.Visible = True
    End Sub

    ''' <summary>
    ''' Acts on the choice stored in s_typ. 14 opens the custom-settings panel, 10 opens PanelB and
    ''' 12 starts a full scan; 14 and 12 require prw to be True, but 10 does not. The values 1, 2,
    ''' 3, 5 and 6 set by the scan panels match none of the blocks, so for them only lblug and
    ''' picpcd are hidden.
    ''' </summary>
    Private Sub pica5_Click(sender As System.Object, e As System.EventArgs) Handles pica5.Click
        lblug.Visible = False
        picpcd.Visible = False
        If s_typ = 14 Then
            If prw = False Then
                lblug.Visible = True
                Exit Sub
            End If
            panelcustom.Visible = True
            Picprevious.Visible = True
            lblcs.Visible = True
            PanelA.Visible = False
            PicPC.Visible = False
            lblsystem.Visible = False
            lbltpc.Visible = False
            PicHeading.Visible = False
            lblheading.Visible = False
        End If
        If s_typ = 10 Then
            PanelB.Visible = True
            Picprevious.Visible = True
            PanelA.Visible = False
            PicPC.Visible = False
            lblsystem.Visible = False
            lbltpc.Visible = False
            PicHeading.Visible = False
            lblheading.Visible = False
        End If
        If s_typ = 12 Then
            If prw = False Then
                lblug.Visible = True
                Exit Sub
            End If
            ' Progress, item number and error count are zeroed, and the scan panels are shown,
            ' before scan_all is called, so the full scan starts from a cleared display.
            barreset()
            hd_alarm()
            c_perc = 0
            itno = 0
            err_count = 0
            lblpercent.Text = "0 %"
            lbl_warn.Text = "0"
            lbl_down.Text = "0"
            Panel11.Visible = True
            Panel2.Visible = True
            TreeView1.Visible = True
            Picprevious.Visible = True
            PanelA.Visible = False
            PicPC.Visible = False
            lblsystem.Visible = False
            lbltpc.Visible = False
            PicHeading.Visible = False
            lblheading.Visible = False
            scan_all()
        End If

    End Sub

    Private Sub PictureBox5_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox5.Click
        End
    End Sub

    Private Sub PictureBox5_MouseEnter(sender As Object, e As System.EventArgs) Handles PictureBox5.MouseEnter
        ' PictureBox11 and PictureBox12 serve as image holders. The hover image is copied in on
        ' enter and the normal one restored on leave; PictureBox2 uses 13 and 14 in the same way.
        PictureBox5.Image = PictureBox12.Image
    End Sub

    Private Sub PictureBox5_MouseLeave(sender As Object, e As System.EventArgs) Handles PictureBox5.MouseLeave
        PictureBox5.Image = PictureBox11.Image
    End Sub

    Private Sub PictureBox2_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox2.Click

    End Sub

    Private Sub PictureBox2_MouseEnter(sender As Object, e As System.EventArgs) Handles PictureBox2.MouseEnter
        PictureBox2.Image = PictureBox14.Image
    End Sub

    Private Sub PictureBox2_MouseLeave(sender As Object, e As System.EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.Image = PictureBox13.Image
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Each toggle saves the settings immediately. CheckedChanged also fires when code sets
        ' Checked, so filling these boxes from code calls save_custom too.
        save_custom()
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox2.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox3.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox4.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox5.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox6_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox6.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox7_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox7.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox8.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox9_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox9.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox10_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox10.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox11_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox11.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox12_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox12.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox13_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox13.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox14_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox14.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox15_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox15.CheckedChanged
        save_custom()
    End Sub

    ''' <summary>
    ''' This box saves from CheckBox16_Click instead. Click is raised by user clicks, not by setting
    ''' Checked in code, so for this box only a user toggle saves.
    ''' </summary>
    Private Sub CheckBox16_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox16.CheckedChanged
    End Sub

    Private Sub CheckBox17_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox17.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox18_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox18.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox19_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox19.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox20_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox20.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox21_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox21.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox22_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox22.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox23_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox23.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox24_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox24.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox25_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox25.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox26_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox26.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox27_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox27.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox28_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox28.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox29_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox29.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox30_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox30.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox31_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox31.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox32_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox32.CheckedChanged
        save_custom()
    End Sub

    Private Sub CheckBox16_Click(sender As Object, e As System.EventArgs) Handles CheckBox16.Click
        save_custom()
    End Sub

    Private Sub Panel14_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel14.Paint

    End Sub

    ''' <summary>
    ''' Panel14, Panel10, Panel12, Panel9 and Panel15 store scan types 1, 3, 6, 5 and 2. Each shows
    ''' Panel1, hides PanelB and resets the progress display, item number, sec and detail text. All
    ''' except Panel10 require prw to be True.
    ''' </summary>
    Private Sub Panel14_Click(sender As Object, e As System.EventArgs) Handles Panel14.Click
        lblug.Visible = False
        If prw = False Then
            lblug.Visible = True
            Exit Sub
        End If

        s_typ = 1
        Panel1.Visible = True
        PanelB.Visible = False
        c_perc = 0
        lblpercent.Text = "0 %"
        lbl_warn.Text = "0"
        lbl_down.Text = "0"
        itno = 0
        lblitemno.Text = ""
        lblscan.Text = ""

        ' 36 is the starting width of the progress bar. scan_mskey widens it to 351 and scan_bios
        ' to 576.
        picpercent.Width = 36

        lbltime.Text = ""
        sec = 0
        lbldet.Text = ""
        Label21.Visible = False
        hd_alarm()
        barreset()
    End Sub

    Private Sub Panel10_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel10.Paint

    End Sub

    Private Sub Panel10_Click(sender As Object, e As System.EventArgs) Handles Panel10.Click
        lblug.Visible = False
        s_typ = 3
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
        hd_alarm()
        barreset()
    End Sub

    Private Sub Panel12_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel12.Paint

    End Sub

    Private Sub Panel12_Click(sender As Object, e As System.EventArgs) Handles Panel12.Click
        lblug.Visible = False
        If prw = False Then
            lblug.Visible = True
            Exit Sub
        End If

        s_typ = 6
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
        hd_alarm()
        barreset()
    End Sub

    Private Sub Panel9_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel9.Paint

    End Sub

    Private Sub Panel9_Click(sender As Object, e As System.EventArgs) Handles Panel9.Click
        lblug.Visible = False
        If prw = False Then
            lblug.Visible = True
            Exit Sub
        End If

        s_typ = 5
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
        hd_alarm()
        barreset()
    End Sub

    Private Sub Panel15_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel15.Paint

    End Sub

    Private Sub Panel15_Click(sender As Object, e As System.EventArgs) Handles Panel15.Click
        lblug.Visible = False
        If prw = False Then
            lblug.Visible = True
            Exit Sub
        End If

        s_typ = 2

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
        hd_alarm()
        barreset()
    End Sub

    Private Sub PictureBox7_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub picforw_Click(sender As System.Object, e As System.EventArgs) Handles picforw.Click
        ' err_count is the highest message position. With err_count 3 and err_pos 3, the handler
        ' returns before clearing anything.
        If err_count = err_pos Then Exit Sub
        Label30.Text = ""
        Label32.Text = ""

        ' Picbocerr is reset to PictureBox6's image before the next message is shown.
        Picbocerr.Image = PictureBox6.Image
        err_pos = err_pos + 1
        ' The position is stepped first and rolled back if it passes err_count, so err_pos never
        ' rises above err_count here. The labels and image have already been cleared by then.
        If Not err_count < err_pos Then
            lblwp.Text = err_pos
            Shw_err(err_pos)
        Else
            err_pos = err_pos - 1
        End If
    End Sub

    ''' <summary>
    ''' If err_pos starts at 0, the first message shown is 1. Each further click moves one position
    ''' forward and shows Panel3 again.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Label30.Text = ""
        Label32.Text = ""
        Picbocerr.Image = PictureBox6.Image
        ' This steps forward and opens Panel3. Unlike picforw_Click, it does not compare the
        ' position with err_count.
        err_pos = err_pos + 1
        lblwp.Text = err_pos
        Shw_err(err_pos)
        Panel3.Visible = True

    End Sub

    Private Sub PicBack_Click(sender As System.Object, e As System.EventArgs) Handles PicBack.Click
        ' At position 1 nothing is cleared or changed. Otherwise the labels are cleared and the
        ' position moves back one; for example, err_pos 3 becomes 2 and message 2 is shown.
        If err_pos = 1 Then
        Else
            Label30.Text = ""
            Label32.Text = ""
            Picbocerr.Image = PictureBox6.Image
            err_pos = err_pos - 1
            If err_pos = 0 Then
                err_pos = err_pos + 1
            Else
                lblwp.Text = err_pos
                Shw_err(err_pos)
            End If

        End If
    End Sub

    ''' <summary>
    ''' shttyp 2 makes Button2 page through the log with Ld_plog. The log total is loaded before the
    ''' first page.
    ''' </summary>
    Private Sub LogToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LogToolStripMenuItem.Click
        lblug.Visible = False

        If prw = False Then
            lblug.Visible = True
            Exit Sub
        End If
        shttyp = 2
        ld_logtotal()
        ld_log()
        Panel25.Visible = False
        Button6.Visible = True
        TextBox1.Visible = True
        Label47.Visible = True
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Copies the credentials from the text boxes into uname and pw, then asks the syvirpcd lookup
    ''' about lprobe and, depending on the answer, tries to register it. Both success paths log a
    ''' "Device" entry through save_log. A failed registration only turns lblprobe red and writes no
    ''' log.
    ''' </summary>
    Private Sub saveprobe()
        uname = txtun.Text
        pw = txtpw.Text
        Dim lprob As String
        Dim oks As Boolean = False
        Dim mprd As New syvirpcd.Syvirpcd
        On Error Resume Next
        ' Debug.Print writes only in debug builds, and its text goes to the debugger output, not
        ' the form.
        Debug.Print("l" & lprobe)
        lprob.Trim()
        lprobe.Trim()
        Dim mchkpr As New syvirpcd.Syvirpcd
        ' The device is registered only when the lookup does not confirm it. A device that is
        ' already registered never reaches Zenvetix_setcname.
        Dim rtnd As Boolean = mchkpr.Zenvetix_getcmauth(uname, pw, lprobe)
        If rtnd = True Then
            oks = True
            lblprobe.Text = "Device " & lprobe & " is already registered!"
            lblprobe.ForeColor = Color.Green
            log_lmsg = "Device " & lprobe & " is already registered!"
            log_status = "UP"
            logcode = "Device"
            save_log()
        End If

        If oks = False Then


            Dim mchk As New syvirpcd.Syvirpcd
            Dim rtn As Boolean = mchk.Zenvetix_setcname(uname, pw, lprobe)
            If rtn = True Then
                lblprobe.Text = "Device " & lprobe & " registered."
                lblprobe.ForeColor = Color.Green
                ' isaut is set only after a new registration. The already-registered branch leaves
                ' it unchanged.
                isaut = "True"
                log_lmsg = "Device " & lprobe & " registered."
                log_status = "UP"
                logcode = "Device"
                save_log()
            End If
            If rtn = False Then
                lblprobe.Text = "Device " & lprobe & " not registered."
                lblprobe.ForeColor = Color.Red
            End If

        End If
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        ' An empty user name or password returns before logincn is called. No message is shown.
        If txtun.Text = "" Then Exit Sub
        If txtpw.Text = "" Then Exit Sub

        logincn()
    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        ' Only shows Panel24. Nothing here hides it again.
        Panel24.Visible = True
    End Sub

    Private Sub PictureBox39_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox39.Click

    End Sub
End Class
