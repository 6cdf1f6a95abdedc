' Runs the full hardware diagnostic scan for the main form and handles related form housekeeping.
' scan_all fills sen_id with 32 sensor codes, sets sens_total, clears the tree and calls
' createdia. createdia walks those codes in order, dispatching each one to its pr_* handler and
' updating the item counter, scan label, progress bar and percentage. lb_avail and lb_cmec turn
' numeric status codes into text in the lb1 and lb2 slots at index lbno, so callers must set lbno
' first. St_sizes sets fixed pixel geometry for the window and its panels, and save_custom writes
' the 32 checkbox states to csettings.ini.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Codes 1 to 21 map to fixed availability text. Any other value leaves lb1(lbno) as it was, so
    ''' a stale label from an earlier item can remain unless the caller clears it.
    ''' </summary>
    Private Sub lb_avail(ByVal avail As Integer)
        ' For example, avail = 3 stores "Running or Full Power" and avail = 8 stores "Off Line",
        ' both at the slot selected by lbno.
        Select Case avail
            Case 1 : lb1(lbno) = "Other"
            Case 2 : lb1(lbno) = "Unknown"
            Case 3 : lb1(lbno) = "Running or Full Power"
            Case 4 : lb1(lbno) = "Warning"
            Case 5 : lb1(lbno) = "In Test"
            Case 6 : lb1(lbno) = "Not Applicable"
            Case 7 : lb1(lbno) = "Power Off"
            Case 8 : lb1(lbno) = "Off Line"
            Case 9 : lb1(lbno) = "Off Duty"
            Case 10 : lb1(lbno) = "Degraded"
            Case 11 : lb1(lbno) = "Not Installed"
            Case 12 : lb1(lbno) = "Install Error"
            Case 13 : lb1(lbno) = "Power Save - Unknown"
            Case 14 : lb1(lbno) = "Power Save - Low Power Mode."
            Case 15 : lb1(lbno) = "Power Save - Standby."
            Case 16 : lb1(lbno) = "Power Cycle"
            Case 17 : lb1(lbno) = "Power Save - Warning."
            Case 18 : lb1(lbno) = "Paused."
            Case 19 : lb1(lbno) = "Not Ready."
            Case 20 : lb1(lbno) = "Not Configured."
            Case 21 : lb1(lbno) = "Quiesced."
        End Select
    End Sub

    ''' <summary>
    ''' Codes 0 to 31 map to error-code text in lb2(lbno), where 0 means the device works properly.
    ''' Values outside that range leave the slot unchanged.
    ''' </summary>
    Private Sub lb_cmec(ByVal cmec As Integer)
        ' Some entries keep a trailing space from their literals, so string comparisons on lb2
        ' must match that text exactly.
        Select Case cmec
            Case 0 : lb2(lbno) = "Device is working properly."
            Case 1 : lb2(lbno) = "Device is not configured correctly."
            Case 2 : lb2(lbno) = "Windows cannot load the driver for this device. "
            Case 3 : lb2(lbno) = "The driver for this device might be corrupted, or your system may be running low on memory or other resources."
            Case 4 : lb2(lbno) = "This device is not working properly. One of its drivers or your registry might be corrupted. "
            Case 5 : lb2(lbno) = "The driver for this device needs a resource that Windows cannot manage."
            Case 6 : lb2(lbno) = "The boot configuration for this device conflicts with other devices."
            Case 7 : lb2(lbno) = "Cannot filter."
            Case 8 : lb2(lbno) = "The driver loader for the device is missing. "
            Case 9 : lb2(lbno) = "This device is not working properly because the controlling firmware is reporting the resources for the device incorrectly."
            Case 10 : lb2(lbno) = "Device cannot start."
            Case 11 : lb2(lbno) = "Device failed."
            Case 12 : lb2(lbno) = "Device cannot find enough free resources that it can use."
            Case 13 : lb2(lbno) = "Windows cannot verify this device's resources. "
            Case 14 : lb2(lbno) = "Device cannot work properly until the computer is restarted."
            Case 15 : lb2(lbno) = "Device is not working properly due to a possible re-enumeration problem."
            Case 16 : lb2(lbno) = "Windows cannot identify all of the resources that the device uses."
            Case 17 : lb2(lbno) = "Device is requesting an unknown resource type."
            Case 18 : lb2(lbno) = "Device drivers must be reinstalled."
            Case 19 : lb2(lbno) = "Failure using the VxD loader."
            Case 20 : lb2(lbno) = "Your registry might be corrupted."
            Case 21 : lb2(lbno) = "System failure: Try changing the driver for this device. If that does not work, see your hardware documentation. Windows is removing this device"
            Case 22 : lb2(lbno) = "This device is disabled. "
            Case 23 : lb2(lbno) = "System failure. If changing the device driver is ineffective, see the hardware documentation."
            Case 24 : lb2(lbno) = "Device is not present, not working properly, or does not have all of its drivers installed."
            Case 25 : lb2(lbno) = "Windows is still setting up the device."
            Case 26 : lb2(lbno) = "Windows is still setting up the device."
            Case 27 : lb2(lbno) = "Device does not have valid log configuration."
            Case 28 : lb2(lbno) = "Device drivers are not installed."
            Case 29 : lb2(lbno) = "Device is disabled. The device firmware did not provide the required resources."
            Case 30 : lb2(lbno) = "Device is using an IRQ resource that another device is using."
            Case 31 : lb2(lbno) = "Device is not working properly. Windows cannot load the required device drivers."
        End Select
    End Sub

    ''' <summary>
    ''' Prepares and starts a complete scan. sen_id has to be filled and sens_total set before
    ''' createdia runs, because createdia loops from 0 to sens_total - 1 and dispatches on sen_id.
    ''' </summary>
    Private Sub scan_all()
        lblug.Visible = False
        ' ld_sensors runs before sen_id is filled, so the 32 assignments below overwrite indexes 0
        ' to 31 whatever ld_sensors left there.
        ld_sensors()
        ' The order of these entries is the order in which createdia calls the handlers. Each
        ' value must match a Case in createdia, or that slot runs no handler and only advances the
        ' percentage.
        sen_id(0) = 124
        sen_id(1) = 125
        sen_id(2) = 126
        sen_id(3) = 127
        sen_id(4) = 150
        sen_id(5) = 129
        sen_id(6) = 131
        sen_id(7) = 151
        sen_id(8) = 133
        sen_id(9) = 134
        sen_id(10) = 135
        sen_id(11) = 136
        sen_id(12) = 137
        sen_id(13) = 138
        sen_id(14) = 139
        sen_id(15) = 140
        sen_id(16) = 154
        sen_id(17) = 142
        sen_id(18) = 143
        sen_id(19) = 153
        sen_id(20) = 145
        sen_id(21) = 146
        sen_id(22) = 152
        sen_id(23) = 122
        sen_id(24) = 123
        sen_id(25) = 121
        sen_id(26) = 159
        sen_id(27) = 109
        sen_id(28) = 114
        sen_id(29) = 141
        sen_id(30) = 110
        sen_id(31) = 112
        ' sens_total sets the loop bound in createdia. Raising it without filling more sen_id
        ' entries would dispatch on whatever those later slots hold.
        sens_total = 32
        barreset()
        ' The tree is emptied before createdia starts, so entries from a previous scan are not
        ' mixed with the new ones.
        TreeView1.Nodes.Clear()
        createdia()
    End Sub

    ''' <summary>
    ''' Logs a start entry, then calls each sensor handler in sen_id order while updating progress.
    ''' It finishes by showing the warning and down totals and setting didone.
    ''' </summary>
    Private Sub createdia()
        ' With On Error Resume Next, a runtime error in any statement, including inside a pr_*
        ' handler that lets it propagate, moves on to the next statement instead of ending the
        ' scan.
        On Error Resume Next
        ' save_log takes its entry from these shared log_* fields, so they all have to be set
        ' before the call.
        log_date = Now
        log_parent = lprobe
        log_lmsg = "Full scan started."
        log_status = "UP"
        log_name = "Scan"
        logcode = "Scan"
        save_log()
        ' These three WMI text accumulators are cleared once per full scan, not once per sensor.
        mnwmi = ""
        tmpwmi = ""
        glwmi = ""
        ' The loop counter is a Single, so every array index goes through CInt(i). With sens_total
        ' = 32 the loop covers 0 through 31.
        For i As Single = 0 To sens_total - 1
            On Error Resume Next
            ' diag_stop is checked at the top of each pass. The sensor in progress always
            ' completes, and the stop only takes effect before the next one starts.
            If diag_stop = True Then
                diagstop()
                Exit For
            End If
            ' senuse and SystemName are set to the current slot's code and sen_parent entry before
            ' the handler runs, so handlers can read them as shared state.
            senuse = sen_id(CInt(i))
            SystemName = sen_parent(CInt(i))
            ' Pending window messages are handled here once per sensor, so the form can repaint
            ' between handlers during a long scan.
            Application.DoEvents()
            ' sntem is reset to 0 before every handler, so a value from the previous sensor does
            ' not carry over.
            sntem = 0
            On Error Resume Next
            ' Each case passes the slot index i, not the code, to its handler. It then raises itno
            ' and shows the item number and a scan title.
            Select Case sen_id(CInt(i))
                Case 124
                    pr_cd(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC DVD Diagnostics"
                Case 125
                    ' The bar width is set on every second case and grows by 45 each time, for
                    ' example 38 here, then 83 after the fan and 128 after the heat pipe. It
                    ' reaches 703 on the last case.
                    pr_diskdrive(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Fixed Drive Diagnostics"
                    ' The bar is resized after the handler returns, so its width shows completed
                    ' work.
                    picpercent.Width = 38
                Case 126
                    pr_ethernet(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Ethernet Diagnostics"
                Case 127
                    pr_fan(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Fan Diagnostics"
                    picpercent.Width = 83
                Case 150
                    pr_1394(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC FireWire Diagnostics"
                Case 129
                    pr_heat(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Heat Pipe Diagnostics"
                    picpercent.Width = 128
                Case 131
                    pr_key(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Keyboard Diagnostics"
                Case 151
                    pr_ide(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC IDE Diagnostics"
                    picpercent.Width = 173
                Case 133
                    pr_systemmem(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC System Memory Diagnostics"
                Case 134
                    pr_mb(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Motherboard Diagnostics"
                    picpercent.Width = 218
                Case 135
                    pr_monitor(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Desktop Monitor Diagnostics"
                Case 136
                    pr_parallel(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Parallel Diagnostics"
                    picpercent.Width = 263
                Case 137
                    pr_pci(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC P.C.I Diagnostics"
                Case 138
                    pr_pcmcia(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC PCMCIA Diagnostics"
                    picpercent.Width = 308
                Case 139
                    pr_pointing(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Pointing Diagnostics"
                Case 140
                    pr_refr(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Refrigeration Diagnostics"
                    picpercent.Width = 353
                Case 154
                    pr_wireless(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Wireless Diagnostics"
                Case 142
                    pr_serial(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Serial Diagnostics"
                    picpercent.Width = 397
                Case 143
                    pr_sound(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Sound Diagnostics"
                Case 153
                    ' Code 153 sits at index 19 in sen_id, so video runs after sound and before
                    ' temperature.
                    pr_video(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Video Diagnostics"
                    picpercent.Width = 442
                Case 145
                    pr_temp(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Temperature Diagnostics"
                Case 146
                    pr_usb(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC USB Diagnostics"
                    picpercent.Width = 487
                Case 152
                    pr_infra(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC InfraRed Diagnostics"
                Case 122
                    pr_battery(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Battery Diagnostics"
                    picpercent.Width = 533
                Case 123
                    pr_bios(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC BIOS Diagnostics"
                Case 121
                    pr_cpu(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC CPU Diagnostics"
                    picpercent.Width = 578
                Case 159
                    pr_power(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Power Supply Diagnostics"
                Case 109
                    pr_cmem(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Cache Memory Diagnostics"
                    picpercent.Width = 623
                Case 114
                    pr_dma(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC DMA Channel Diagnostics"
                Case 141
                    pr_scsi(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC SCSI Diagnostics"
                    picpercent.Width = 668
                Case 110
                    pr_smbios(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC SMBIOS Memory Diagnostics"
                Case 112
                    ' Code 112 is the last entry in sen_id, and this case sets the final bar width
                    ' of 703.
                    pr_volt(CInt(i))
                    itno += 1
                    lblitemno.Text = CStr(itno)
                    lblscan.Text = "PC Voltage Probe Diagnostics"
                    picpercent.Width = 703
            End Select
            c_perc += 3
            lblpercent.Text = c_perc & " %"
        Next
        ' diag_warn and diag_down are only read here. The warning and down labels become visible
        ' when their count is at least 1.
        If diag_warn >= 1 Then
            lbl_warn.Visible = True
        End If
        If diag_down >= 1 Then
            lbl_down.Visible = True
        End If
        ' This line runs even after an early stop through Exit For, so the label reads 100 % on
        ' both paths.
        lblpercent.Text = "100 %"
        lbl_warn.Text = CStr(diag_warn)
        lbl_down.Text = CStr(diag_down)
        ' didone becomes True after the loop, whether the scan finished or was stopped.
        didone = True
    End Sub

    ''' <summary>
    ''' createdia calls this just before leaving the loop when diag_stop is True.
    ''' </summary>
    Private Sub diagstop()

    End Sub

    ''' <summary>
    ''' Sets fixed sizes and positions in pixels. Nothing here depends on screen size or on the
    ''' current window size.
    ''' </summary>
    Private Sub St_sizes()
        ' The window is set to 996 by 750. Several panels below are placed inside those bounds.
        Me.Width = 996
        Me.Height = 750

        PicPC.Left = 477
        PicPC.Top = 66

        lbltpc.Left = 565
        lbltpc.Top = 75

        PicHeading.Left = 251
        PicHeading.Top = 152
        lblheading.Left = 293
        lblheading.Top = 155

        PanelA.Width = 672
        PanelA.Height = 376
        PanelA.Left = 165
        PanelA.Top = 189

        lblsystem.Left = 565
        lblsystem.Top = 110

        Picprevious.Left = 0
        Picprevious.Top = 299

        lblug.Left = 400
        lblug.Top = 573

        PanelB.Width = 725
        PanelB.Height = 406
        PanelB.Left = 144
        PanelB.Top = 150

        panelcustom.Width = 660
        panelcustom.Height = 416
        panelcustom.Left = 181
        panelcustom.Top = 134

        lblcs.Left = 411
        lblcs.Top = 73

        TreeView1.Width = 247
        TreeView1.Height = 515
        TreeView1.Left = 43
        TreeView1.Top = 43

        Panel11.Width = 565
        Panel11.Height = 442
        Panel11.Left = 297
        Panel11.Top = 43

        Panel2.Width = 565
        Panel2.Height = 275
        Panel2.Left = 297
        Panel2.Top = 485

        ' Panel21 and Panel22 get the same size and position, 247 by 156 at (43, 560), so they
        ' occupy the same area.
        Panel21.Width = 247
        Panel21.Height = 156
        Panel21.Left = 43
        Panel21.Top = 560

        Panel22.Width = 247
        Panel22.Height = 156
        Panel22.Left = 43
        Panel22.Top = 560

        Panel1.Width = 781
        Panel1.Height = 397
        Panel1.Left = 103
        Panel1.Top = 111

        Panel3.Width = 781
        Panel3.Height = 194
        Panel3.Left = 103
        Panel3.Top = 514

        Panel25.Width = 752
        Panel25.Height = 561
        Panel25.Left = 115
        Panel25.Top = 53

        Panel24.Width = 722
        Panel24.Height = 530
        Panel24.Left = 165
        Panel24.Top = 49

        Panel16.Width = 796
        Panel16.Height = 448
        Panel16.Left = 137
        Panel16.Top = 41

        ' panelsheet spans 52 to 981 horizontally, which is the widest layout applied here.
        panelsheet.Width = 929
        panelsheet.Height = 526
        panelsheet.Left = 52
        panelsheet.Top = 44

        Panel27.Width = 437
        Panel27.Height = 149
        Panel27.Left = 58
        Panel27.Top = 43
    End Sub

    ''' <summary>
    ''' Writes the state of CheckBox1 through CheckBox32 to csettings.ini under dpath, one line per
    ''' box, in that order.
    ''' </summary>
    Private Sub save_custom()
        Dim csettings As System.IO.StreamWriter
        ' The file name is joined to dpath with a backslash, so dpath is expected to have no
        ' trailing separator.
        Dim csettingsfile As String = dpath & "\csettings.ini"
        Try
            ' False as the second argument truncates and overwrites any existing file instead of
            ' appending.
            csettings = My.Computer.FileSystem.OpenTextFileWriter(csettingsfile, False)
            ' WriteLine on a Boolean writes True or False. Anything that reads this file must
            ' expect exactly 32 lines in CheckBox1 to CheckBox32 order.
            csettings.WriteLine(CheckBox1.Checked)
            csettings.WriteLine(CheckBox2.Checked)
            csettings.WriteLine(CheckBox3.Checked)
            csettings.WriteLine(CheckBox4.Checked)
            csettings.WriteLine(CheckBox5.Checked)
            csettings.WriteLine(CheckBox6.Checked)
            csettings.WriteLine(CheckBox7.Checked)
            csettings.WriteLine(CheckBox8.Checked)
            csettings.WriteLine(CheckBox9.Checked)
            csettings.WriteLine(CheckBox10.Checked)
            csettings.WriteLine(CheckBox11.Checked)
            csettings.WriteLine(CheckBox12.Checked)
            csettings.WriteLine(CheckBox13.Checked)
            csettings.WriteLine(CheckBox14.Checked)
            csettings.WriteLine(CheckBox15.Checked)
            csettings.WriteLine(CheckBox16.Checked)
            csettings.WriteLine(CheckBox17.Checked)
            csettings.WriteLine(CheckBox18.Checked)
            csettings.WriteLine(CheckBox19.Checked)
            csettings.WriteLine(CheckBox20.Checked)
            csettings.WriteLine(CheckBox21.Checked)
            csettings.WriteLine(CheckBox22.Checked)
            csettings.WriteLine(CheckBox23.Checked)
            csettings.WriteLine(CheckBox24.Checked)
            csettings.WriteLine(CheckBox25.Checked)
            csettings.WriteLine(CheckBox26.Checked)
            csettings.WriteLine(CheckBox27.Checked)
            csettings.WriteLine(CheckBox28.Checked)
            csettings.WriteLine(CheckBox29.Checked)
            csettings.WriteLine(CheckBox30.Checked)
            csettings.WriteLine(CheckBox31.Checked)
            csettings.WriteLine(CheckBox32.Checked)
            ' Close flushes the buffered text to disk, so the file's contents are only complete
            ' after this call.
            csettings.Close()
        Catch
        End Try
    End Sub
End Class
