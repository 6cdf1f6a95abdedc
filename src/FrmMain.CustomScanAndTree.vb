' Runs a custom diagnostic scan over the loaded sensor list and shows per-sensor status in a tree
' view. create_custom logs the start of the scan. It then walks every loaded sensor and passes
' each one, by sensor id, to a pr_* routine, but only when that component's checkbox is ticked.
' After the loop it publishes the warning and down totals and sets didone. st_tree adds one
' TreeView node built from the form fields senname and sta. Both routines work through form-level
' fields rather than parameters, so callers must set senname and sta before calling st_tree.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drives the whole custom scan on the UI thread. Progress is shown through itno, lblitemno,
    ''' lblscan, picpercent and lblpercent, and the outcome through diag_warn, diag_down and didone.
    ''' </summary>
    Private Sub create_custom()

        ' With On Error Resume Next, a runtime error in any statement, including one raised inside
        ' a called pr_* routine that it does not handle, continues at the next line here. A
        ' failing diagnostic therefore still counts toward itno and the percentage.
        On Error Resume Next
        ' Called before anything else because the loop below reads sens_total, sen_id and
        ' sen_parent.
        ld_sensors()

        ' save_log takes no arguments, so the log_* fields and logcode are filled in first to
        ' describe this entry.
        log_parent = lprobe
        log_lmsg = "Custom scan started."
        log_status = "UP"
        log_name = "Custom Scan"
        logcode = "Scan"
        Call save_log()

        ' These three shared strings are cleared once per scan so that nothing from an earlier run
        ' carries into this one.
        mnwmi = ""
        tmpwmi = ""
        glwmi = ""
        ' The counter is a Single, so it is converted when used as an array index. With sens_total
        ' = 0 the loop body never runs and the method goes straight to the summary.
        For f As Single = 0 To sens_total - 1
            On Error Resume Next
            ' The stop flag is checked only at the top of each iteration, so a stop request takes
            ' effect between sensors, never during one. After Exit For the summary below still
            ' runs, and the label still reads 100 %.
            If diag_stop = True Then
                diagstop()
                Exit For
            End If
            ' senuse and SystemName are shared fields set before dispatch, so they hold the
            ' current sensor's id and parent while its routine runs.
            senuse = sen_id(f)
            SystemName = sen_parent(f)
            ' Processes pending window messages so that label changes from the previous sensor are
            ' painted and user input is handled between sensors.
            Application.DoEvents()
            ' sntem is reset for every sensor so that a value from the previous sensor does not
            ' carry over.
            sntem = 0
            On Error Resume Next
            ' The case order follows the IDs the code expects, not numeric order. An id with no
            ' matching case, or one whose checkbox is unticked, runs no diagnostic, but it still
            ' passes through the percentage update below.
            Select Case sen_id(f)
                Case 124
                    If CheckBox7.Checked = True Then
                        pr_cd(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC DVD Diagnostics"
                    End If
                Case 125
                    If CheckBox6.Checked = True Then
                        Call pr_diskdrive(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Fixed Drive Diagnostics"
                        ' The bar gets a fixed width per component, and only in some branches, so
                        ' it does not track c_perc. It grows by 45 pixels every second component in
                        ' the scan order.
                        picpercent.Width = 38
                    End If
                Case 126
                    If CheckBox8.Checked = True Then
                        pr_ethernet(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Ethernet Diagnostics"
                    End If
                Case 127
                    If CheckBox9.Checked = True Then
                        pr_fan(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Fan Diagnostics"
                        picpercent.Width = 83
                    End If
                Case 150
                    If CheckBox10.Checked = True Then
                        pr_1394(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC FireWire Diagnostics"
                    End If
                Case 129
                    If CheckBox11.Checked = True Then
                        pr_heat(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Heat Pipe Diagnostics"
                        picpercent.Width = 128
                    End If
                Case 131
                    If CheckBox12.Checked = True Then
                        pr_key(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Keyboard Diagnostics"
                    End If
                Case 151
                    If CheckBox13.Checked = True Then
                        pr_ide(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC IDE Diagnostics"
                        picpercent.Width = 173
                    End If
                Case 133
                    If CheckBox27.Checked = True Then
                        pr_systemmem(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC System Memory Diagnostics"
                    End If
                Case 134
                    If CheckBox15.Checked = True Then
                        pr_mb(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Motherboard Diagnostics"
                        picpercent.Width = 218
                    End If
                Case 135
                    If CheckBox16.Checked = True Then
                        pr_monitor(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Desktop Monitor Diagnostics"
                    End If
                Case 136
                    If CheckBox17.Checked = True Then
                        pr_parallel(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Parallel Diagnostics"
                        picpercent.Width = 263
                    End If
                Case 137
                    If CheckBox18.Checked = True Then
                        pr_pci(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC P.C.I Diagnostics"
                    End If
                Case 138
                    If CheckBox19.Checked = True Then
                        pr_pcmcia(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC PCMCIA Diagnostics"
                        picpercent.Width = 308
                    End If
                Case 139
                    If CheckBox20.Checked = True Then
                        pr_pointing(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Pointing Diagnostics"
                    End If
                Case 140
                    If CheckBox22.Checked = True Then
                        pr_refr(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Refrigeration Diagnostics"
                        picpercent.Width = 353
                    End If
                Case 154
                    If CheckBox32.Checked = True Then
                        pr_wireless(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Wireless Diagnostics"
                    End If
                Case 142
                    If CheckBox24.Checked = True Then
                        pr_serial(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Serial Diagnostics"
                        picpercent.Width = 397
                    End If
                Case 143
                    If CheckBox26.Checked = True Then
                        pr_sound(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Sound Diagnostics"
                    End If
                Case 153
                    If CheckBox30.Checked = True Then
                        pr_video(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Video Diagnostics"
                        picpercent.Width = 442
                    End If
                Case 145
                    If CheckBox28.Checked = True Then
                        pr_temp(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Temperature Diagnostics"
                    End If
                Case 146
                    If CheckBox29.Checked = True Then
                        pr_usb(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC USB Diagnostics"
                        picpercent.Width = 487
                    End If
                Case 152
                    If CheckBox14.Checked = True Then
                        pr_infra(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC InfraRed Diagnostics"
                    End If
                Case 122
                    If CheckBox1.Checked = True Then
                        pr_battery(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Battery Diagnostics"
                        picpercent.Width = 533
                    End If
                Case 123
                    If CheckBox2.Checked = True Then
                        pr_bios(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC BIOS Diagnostics"
                    End If
                Case 121
                    If CheckBox4.Checked = True Then
                        pr_cpu(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC CPU Diagnostics"
                        picpercent.Width = 578
                    End If
                Case 159
                    If CheckBox21.Checked = True Then
                        pr_power(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Power Supply Diagnostics"
                    End If
                Case 109
                    If CheckBox3.Checked = True Then
                        pr_cmem(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Cache Memory Diagnostics"
                        picpercent.Width = 623
                    End If
                Case 114
                    If CheckBox5.Checked = True Then
                        pr_dma(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC DMA Channel Diagnostics"
                    End If
                Case 141
                    If CheckBox23.Checked = True Then
                        pr_scsi(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC SCSI Diagnostics"
                        picpercent.Width = 668
                    End If
                Case 110
                    If CheckBox25.Checked = True Then
                        pr_smbios(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC SMBIOS Memory Diagnostics"
                    End If
                Case 112
                    If CheckBox31.Checked = True Then
                        pr_volt(f)
                        itno = itno + 1
                        lblitemno.Text = itno
                        lblscan.Text = "PC Voltage Probe Diagnostics"
                        picpercent.Width = 703
                    End If
            End Select
            ' The percentage rises by 3 for every sensor in the list, whether or not it was
            ' scanned, and is not reset here. Starting from 0 with sens_total = 10, the label
            ' reads 30 % after the loop; with 40 sensors it would pass 100 before being
            ' overwritten.
            c_perc = c_perc + 3
            lblpercent.Text = c_perc & " %"
        Next

        ' The warning and down labels become visible only when their count is at least 1. Their
        ' text is set further down in every case, so a zero count is written but stays hidden
        ' unless the label was already visible.
        If diag_warn >= 1 Then
            lbl_warn.Visible = True
        End If

        If diag_down >= 1 Then
            lbl_down.Visible = True
        End If

        ' The label is forced to 100 % whatever c_perc reached, including after an early stop.
        lblpercent.Text = "100 %"
        lbl_warn.Text = diag_warn
        lbl_down.Text = diag_down

        ' didone is set at the end of every run, including one ended early by the stop flag.
        didone = True
    End Sub

    ''' <summary>
    ''' Adds one root node to TreeView1 for the current sensor. The node text and Tag are both taken
    ''' from senname, and its image is taken from sta. Each call adds a new node, so calling it
    ''' twice with the same name gives two nodes.
    ''' </summary>
    Private Sub st_tree()
        Try
            ' The node is added before its image is chosen. If a later step throws, the node stays
            ' in the tree with its default image.
            Dim p As TreeNode = TreeView1.Nodes.Add(senname)
            p.Tag = senname

            ' The sta values map to image list slots: "DOWN" to 0, "WARNING" to 1, "UP" to 2 and
            ' "ND" to 3. Any other value is not matched and leaves ImageIndex unset.
            Select Case sta
                Case "DOWN"
                    p.ImageIndex = 0
                Case "ND"
                    p.ImageIndex = 3
                Case "WARNING"
                    p.ImageIndex = 1
                Case "UP"
                    p.ImageIndex = 2
                ' "PAUSE" is listed but sets no image, so it behaves like an unmatched status and
                ' keeps the node's default ImageIndex.
                Case "PAUSE"
            End Select
        Catch

        End Try

    End Sub

#Region "Designer"
#End Region


End Class
