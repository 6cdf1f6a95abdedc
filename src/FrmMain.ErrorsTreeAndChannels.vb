' Shows logged diagnostic errors, records sensor alarms, and routes tree and button selections to
' diagnostics and channel status updates. st_alarm adds a sensor's name, status and long message
' to the shared err_item, err_status and err_msg arrays at index err_count, and also appends them
' to a log file. Shw_err reads one of those slots back, so a slot must be filled by st_alarm
' before it is shown. TreeView1_AfterSelect turns the selected node's Tag into a sensor id, finds
' that sensor and hands its diagnostic string to stdiag. The ImageButton handlers read the device
' category in label1132, set the shared channel index ci and pass it to updatestatus.
Imports System.IO
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts error slot sno into the labels, and also overwrites the shared sta and senname fields.
    ''' The status picks the overall icon from ImageListdiag (0 for DOWN, 1 for WARNING) and the
    ''' device icon list (ImageList2 for DOWN, ImageList3 for WARNING). Any other status leaves both
    ''' pictures unchanged, and so does a name that matches no branch for Picbocerr.
    ''' </summary>
    Private Sub Shw_err(ByVal sno As Integer)
        Label32.Text = err_item(sno)
        sta = err_status(sno)
        Label30.Text = err_msg(sno)
        senname = err_item(sno)
        Select Case sta
            Case "DOWN"
                PictureBox3.Image = ImageListdiag.Images.Item(0)
                ' Each name is tested on its own, and the names differ, so at most one If sets the
                ' device icon. For example, "PC CPU Diagnostics" with status DOWN shows ImageList2
                ' item 7.
                If senname = "PC Cache Memory Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(41)
                If senname = "PC DMA Channel Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(42)
                If senname = "PC SMBIOS Memory Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(44)
                If senname = "PC Voltage Probe Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(45)
                If senname = "PC Refrigeration Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(43)
                If senname = "PC SCSI Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(18)
                If senname = "PC InfraRed Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(27)
                If senname = "PC Battery Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(22)
                If senname = "PC BIOS Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(0)
                If senname = "PC DVD Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(31)
                If senname = "PC CPU Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(7)
                If senname = "PC Fixed Drive Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(23)
                If senname = "PC Ethernet Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(8)
                If senname = "PC Fan Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(26)
                If senname = "PC FireWire Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(34)
                If senname = "PC Heat Pipe Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(29)
                If senname = "PC Keyboard Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(10)
                If senname = "PC System Memory Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(12)
                If senname = "PC Motherboard Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(11)
                If senname = "PC Desktop Monitor Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(46)
                If senname = "PC Parallel Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(15)
                If senname = "PC P.C.I Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(20)
                If senname = "PC PCMCIA Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(16)
                If senname = "PC Pointing Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(14)
                If senname = "PC Serial Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(19)
                If senname = "PC Sound Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(25)
                If senname = "PC Video Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(9)
                If senname = "PC Temperature Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(28)
                If senname = "PC USB Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(24)
                If senname = "PC Wireless Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(37)
                If senname = "PC Power Supply Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(40)
                If senname = "PC IDE Diagnostics" Then Picbocerr.Image = ImageList2.Images.Item(38)
                Exit Sub
            Case "WARNING"
                ' These branches use the same indices as the DOWN branch but read ImageList3, so
                ' ImageList2 and ImageList3 must keep the same device order. For example, a
                ' WARNING for "PC Fan Diagnostics" shows ImageList3 item 26.
                PictureBox3.Image = ImageListdiag.Images.Item(1)
                If senname = "PC Cache Memory Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(41)
                If senname = "PC DMA Channel Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(42)
                If senname = "PC SMBIOS Memory Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(44)
                If senname = "PC Voltage Probe Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(45)
                If senname = "PC Refrigeration Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(43)
                If senname = "PC SCSI Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(18)
                If senname = "PC InfraRed Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(27)
                If senname = "PC Battery Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(22)
                If senname = "PC BIOS Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(0)
                If senname = "PC DVD Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(31)
                If senname = "PC CPU Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(7)
                If senname = "PC Fixed Drive Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(23)
                If senname = "PC Ethernet Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(8)
                If senname = "PC Fan Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(26)
                If senname = "PC FireWire Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(34)
                If senname = "PC Heat Pipe Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(29)
                If senname = "PC Keyboard Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(10)
                If senname = "PC System Memory Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(12)
                If senname = "PC Motherboard Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(11)
                If senname = "PC Desktop Monitor Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(46)
                If senname = "PC Parallel Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(15)
                If senname = "PC P.C.I Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(20)
                If senname = "PC PCMCIA Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(16)
                If senname = "PC Pointing Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(14)
                If senname = "PC Serial Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(19)
                If senname = "PC Sound Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(25)
                If senname = "PC Video Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(9)
                If senname = "PC Temperature Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(28)
                If senname = "PC USB Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(24)
                If senname = "PC Wireless Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(37)
                If senname = "PC Power Supply Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(40)
                If senname = "PC IDE Diagnostics" Then Picbocerr.Image = ImageList3.Images.Item(38)

                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Adds sensor sno as a new error record. err_count is incremented before the writes, so if the
    ''' count starts at 0, the first record goes to slot 1.
    ''' </summary>
    Private Sub st_alarm(ByVal sno As Integer)
        Try
            ' Any exception in this block is caught and ignored, for example an index beyond the
            ' arrays or an unwritable log file. By the time a later step fails, err_count has
            ' already been incremented.
            err_count += 1
            err_item(err_count) = sen_name(sno)
            err_status(err_count) = sen_status(sno)
            err_msg(err_count) = sen_lmsg(sno)
            ' The log is opened in append mode, which creates the file if it is missing. Each
            ' alarm adds exactly four lines: item, status, message and time. Anything that reads
            ' the file must take the lines in groups of four.
            Dim Fn As String = dpath + "\pcdlog.ini"
            Dim myFile As StreamWriter
            myFile = My.Computer.FileSystem.OpenTextFileWriter(Fn, True)
            myFile.WriteLine(err_item(err_count))
            myFile.WriteLine(err_status(err_count))
            myFile.WriteLine(err_msg(err_count))
            ' Now is written through its ToString form, so the timestamp format follows the
            ' current culture.
            myFile.WriteLine(Now)
            myFile.Close()
        Catch exception As Exception

        End Try
    End Sub

    Private Sub Senddown(ByVal sens As String, ByVal sensid As Integer, ByVal senstatus As String)

    End Sub

    ''' <summary>
    ''' Translates the Tag text of the selected node into a numeric sensor id, then runs that
    ''' sensor's diagnostic. Any exception is swallowed, for example when no node is selected.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            Dim senid As Integer
            brd_reset()
            lblcom.Text = CStr(TreeView1.SelectedNode.Tag)
            ' The ids are not contiguous. Most fall between 121 and 146, but FireWire, IDE,
            ' InfraRed, Video and Wireless use 150 to 154, Power Supply uses 159, and the four
            ' memory, DMA and voltage entries use 109 to 114. For example, "PC Video Diagnostics"
            ' gives 153, not 144. A Tag that matches no case leaves senid at its default 0.
            Select Case TreeView1.SelectedNode.Tag
                Case "PC DVD Diagnostics"
                    senid = 124
                Case "PC Fixed Drive Diagnostics"
                    senid = 125
                Case "PC Ethernet Diagnostics"
                    senid = 126
                Case "PC Fan Diagnostics"
                    senid = 127
                Case "PC FireWire Diagnostics"
                    senid = 150
                Case "PC Heat Pipe Diagnostics"
                    senid = 129
                Case "PC Keyboard Diagnostics"
                    senid = 131
                Case "PC IDE Diagnostics"
                    senid = 151
                Case "PC System Memory Diagnostics"
                    senid = 133
                Case "PC Motherboard Diagnostics"
                    senid = 134
                Case "PC Desktop Monitor Diagnostics"
                    senid = 135
                Case "PC Parallel Diagnostics"
                    senid = 136
                Case "PC P.C.I Diagnostics"
                    senid = 137
                Case "PC PCMCIA Diagnostics"
                    senid = 138
                Case "PC Pointing Diagnostics"
                    senid = 139
                Case "PC Refrigeration Diagnostics"
                    senid = 140
                Case "PC Wireless Diagnostics"
                    senid = 154
                Case "PC Serial Diagnostics"
                    senid = 142
                Case "PC Sound Diagnostics"
                    senid = 143
                Case "PC Video Diagnostics"
                    senid = 153
                Case "PC Temperature Diagnostics"
                    senid = 145
                Case "PC USB Diagnostics"
                    senid = 146
                Case "PC InfraRed Diagnostics"
                    senid = 152
                Case "PC Battery Diagnostics"
                    senid = 122
                Case "PC BIOS Diagnostics"
                    senid = 123
                Case "PC CPU Diagnostics"
                    senid = 121
                Case "PC Power Supply Diagnostics"
                    senid = 159
                Case "PC Cache Memory Diagnostics"
                    senid = 109
                Case "PC DMA Channel Diagnostics"
                    senid = 114
                Case "PC SCSI Diagnostics"
                    senid = 141
                Case "PC SMBIOS Memory Diagnostics"
                    senid = 110
                Case "PC Voltage Probe Diagnostics"
                    senid = 112
            End Select
            brd_reset()
            Dim i As Integer
            Dim s As String
            ' Linear search over the first sens_total sensors; the first entry whose sen_id equals
            ' senid wins, and any later duplicate is ignored. If nothing matches, stdiag is not
            ' called and the board stays as brd_reset left it.
            For i = 0 To sens_total - 1
                If sen_id(i) = senid Then
                    s = sen_dgnos(i)
                    Debug.Print(s)
                    stdiag(s)
                    Exit For
                End If
            Next
        Catch exception As Exception
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub

    ''' <summary>
    ''' label1132 holds the current device category and picks which channel this button stands for.
    ''' In these single-line Ifs, both the ci assignment and the updatestatus call depend on the
    ''' condition. If the category is not listed, ci keeps its previous value and updatestatus is
    ''' not called, but Label1 still takes this button's caption.
    ''' </summary>
    Private Sub ImageButton0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageButton0.Click
        ' USB channels count down across the buttons: button 0 is channel 7, button 1 is 6, and so
        ' on, down to button 4 as channel 0. PCI, CMEM, VOLTP and DMA use the button number itself
        ' as the channel. FAN is handled only here, as channel 3.
        If label1132.Text = "FAN" Then ci = 3 : updatestatus(ci)
        If label1132.Text = "USB" Then ci = 7 : updatestatus(ci)
        If label1132.Text = "PCI" Then ci = 0 : updatestatus(ci)
        If label1132.Text = "CMEM" Then ci = 0 : updatestatus(ci)
        If label1132.Text = "VOLTP" Then ci = 0 : updatestatus(ci)
        If label1132.Text = "DMA" Then ci = 0 : updatestatus(ci)
        Label1.Text = lblbut0.Text
    End Sub

    ''' <summary>
    ''' The same mapping as button 0, one step along: USB is channel 6, and PCI, CMEM, VOLTP and DMA
    ''' are channel 1.
    ''' </summary>
    Private Sub ImageButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageButton1.Click
        If label1132.Text = "USB" Then ci = 6 : updatestatus(ci)
        If label1132.Text = "PCI" Then ci = 1 : updatestatus(ci)
        If label1132.Text = "CMEM" Then ci = 1 : updatestatus(ci)
        If label1132.Text = "VOLTP" Then ci = 1 : updatestatus(ci)
        If label1132.Text = "DMA" Then ci = 1 : updatestatus(ci)
        Label1.Text = lblbut1.Text
    End Sub

    ''' <summary>
    ''' Button 2 is the first button used by ETHERNET, 1394, KEYBOARD, INFRARED and POINTING. It is
    ''' ETHERNET channel 2, while the others start at channel 0 here.
    ''' </summary>
    Private Sub ImageButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageButton2.Click
        ' ETHERNET counts down across buttons 2 to 4 (channels 2, 1, 0), while 1394 counts up
        ' across the same buttons (channels 0, 1, 2).
        If label1132.Text = "ETHERNET" Then ci = 2 : updatestatus(ci)
        If label1132.Text = "1394" Then ci = 0 : updatestatus(ci)
        If label1132.Text = "KEYBOARD" Then ci = 0 : updatestatus(ci)
        If label1132.Text = "INFRARED" Then ci = 0 : updatestatus(ci)
        If label1132.Text = "USB" Then ci = 5 : updatestatus(ci)
        If label1132.Text = "PCI" Then ci = 2 : updatestatus(ci)
        If label1132.Text = "POINTING" Then ci = 0 : updatestatus(ci)
        If label1132.Text = "CMEM" Then ci = 2 : updatestatus(ci)
        If label1132.Text = "VOLTP" Then ci = 2 : updatestatus(ci)
        If label1132.Text = "DMA" Then ci = 2 : updatestatus(ci)
        Label1.Text = lblbut2.Text
    End Sub

    ''' <summary>
    ''' Button 3 is channel 0 for POWER and CD, and channel 1 for the two-channel KEYBOARD and
    ''' POINTING categories. It continues the ETHERNET, 1394, USB, PCI, CMEM, VOLTP and DMA
    ''' sequences.
    ''' </summary>
    Private Sub ImageButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageButton3.Click
        If label1132.Text = "ETHERNET" Then ci = 1 : updatestatus(ci)
        If label1132.Text = "POWER" Then ci = 0 : updatestatus(ci)
        If label1132.Text = "CD" Then ci = 0 : updatestatus(ci)
        If label1132.Text = "1394" Then ci = 1 : updatestatus(ci)
        If label1132.Text = "USB" Then ci = 4 : updatestatus(ci)
        If label1132.Text = "PCI" Then ci = 3 : updatestatus(ci)
        If label1132.Text = "POINTING" Then ci = 1 : updatestatus(ci)
        If label1132.Text = "KEYBOARD" Then ci = 1 : updatestatus(ci)
        If label1132.Text = "CMEM" Then ci = 3 : updatestatus(ci)
        If label1132.Text = "VOLTP" Then ci = 3 : updatestatus(ci)
        If label1132.Text = "DMA" Then ci = 3 : updatestatus(ci)
        Label1.Text = lblbut3.Text
    End Sub

    ''' <summary>
    ''' Button 4 is channel 0 for most single-channel categories, such as MEMORY, SMBIOS, IDECON,
    ''' SCSI, FIXEDDRIVE, MOTHERBOARD and TEMPPROBE. It is also the last channel for the
    ''' multi-channel ones: USB 0, ETHERNET 0, 1394 2, and PCI, CMEM, VOLTP and DMA 4.
    ''' </summary>
    Private Sub ImageButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageButton4.Click
        If label1132.Text = "ETHERNET" Then ci = 0 : updatestatus(ci)
        ' BATTERY and PBATTERY share channel 0 on this button.
        If label1132.Text = "BATTERY" Or label1132.Text = "PBATTERY" Then ci = 0 : updatestatus(ci)
        If label1132.Text = "1394" Then ci = 2 : updatestatus(ci)
        If label1132.Text = "MEMORY" Then ci = 0 : updatestatus(ci)
        If label1132.Text = "SMBIOS" Then ci = 0 : updatestatus(ci)
        If label1132.Text = "IDECON" Then ci = 0 : updatestatus(ci)
        If label1132.Text = "SCSI" Then ci = 0 : updatestatus(ci)
        ' PARALLEL and SERIAL appear only on this button, as channels 2 and 1.
        If label1132.Text = "PARALLEL" Then ci = 2 : updatestatus(ci)
        If label1132.Text = "SERIAL" Then ci = 1 : updatestatus(ci)
        If label1132.Text = "USB" Then ci = 0 : updatestatus(ci)
        If label1132.Text = "FIXEDDRIVE" Then ci = 0 : updatestatus(ci)
        If label1132.Text = "MOTHERBOARD" Then ci = 0 : updatestatus(ci)
        If label1132.Text = "PCI" Then ci = 4 : updatestatus(ci)
        If label1132.Text = "TEMPPROBE" Then ci = 0 : updatestatus(ci)
        If label1132.Text = "CMEM" Then ci = 4 : updatestatus(ci)
        If label1132.Text = "VOLTP" Then ci = 4 : updatestatus(ci)
        If label1132.Text = "DMA" Then ci = 4 : updatestatus(ci)
        Label1.Text = lblbut4.Text
    End Sub

End Class
