' Jobs 3 and 4: the group scans on PanelB/Panel1 over a repository the test writes, and the
' error browser on Panel3.
Public Class GroupScanTests
    Inherits RepositoryTests

    ' A repository section with the six fields that the device probes read.
    Shared Function Device(wmiClass As String, name As String, status As String, Optional code As Integer = 0) As String
        ' Each call gives one whole section ending in a line feed (the trailing empty item makes
        ' Join end with vbLf), so calls can be concatenated; Device("Win32_Processor", "CPU1",
        ' "Error", 22) gives [Win32_Processor], Availability=3, ConfigManagerErrorCode=22,
        ' LastErrorCode=0, Status=Error, StatusInfo=3 and Name=CPU1, whose digit values the
        ' repository reads as UInt32 and the rest as text.
        Return String.Join(vbLf, "[" & wmiClass & "]", "Availability=3", "ConfigManagerErrorCode=" & code,
                           "LastErrorCode=0", "Status=" & status, "StatusInfo=3", "Name=" & name, "")
    End Function

    Shared Function Memory(formFactor As Integer, status As String) As String
        ' A memory section carries only FormFactor, Status and Name, so any other property a probe
        ' asks for comes back as Nothing from the stub; the form factor decides whether the module
        ' counts, and 0 is skipped in the test below.
        Return String.Join(vbLf, "[Win32_PhysicalMemory]", "FormFactor=" & formFactor, "Status=" & status, "Name=DIMM", "")
    End Function

    ''' <summary>
    ''' Ends in vbLf like the builders above, so it can lead a concatenated repository.
    ''' </summary>
    Const Bios As String = "[Win32_Bios]" & vbLf & "Status=OK" & vbLf & "Name=BIOS 1401" & vbLf

    ' Home, hardware status, the arrow, then the tile.
    Shared Sub OpenTile(f As Form, tile As String)
        Click(f, "Panel4", "pica5", tile)
    End Sub

    Shared Function Status(f As Form, count As Integer) As String()
        ' The tests expect a group's components in the leading slots of sen_status, for Panel8
        ' memory, BIOS and CPU in that order.
        Return CType(Field(f, "sen_status"), String()).Take(count).ToArray()
    End Function

    Shared Function Tip(f As Form, icon As String) As String
        ' The tooltip text that ToolTip1 holds for the named icon, which the tests expect the scan
        ' to set per component.
        Return CType(Field(f, "ToolTip1"), ToolTip).GetToolTip(Ctl(f, icon))
    End Function

    ' The log's last records, three lines each (the time left out).
    Shared Function LastRecords(count As Integer) As String()
        Dim log = LogLines()
        Return Enumerable.Range(log.Length \ 4 - count, count).Select(Function(r) String.Join("/", log, r * 4, 3)).ToArray()
    End Function


    ' A memory module of form factor 0 is skipped; a failing device after a healthy one still counts.
    <Fact>
    Sub BiosGroupShowsTheFailingCpuAndTheWarningMemory()
        ' The form-factor-0 module's Error is ignored, the form-factor-8 module's Stopping makes
        ' memory WARNING, BIOS OK makes it UP, and CPU1's Error with code 22 makes the CPU DOWN
        ' although CPU0 before it is OK.
        UseRepository(Bios & Memory(0, "Error") & Memory(8, "Stopping") &
                      Device("Win32_Processor", "CPU0", "OK") & Device("Win32_Processor", "CPU1", "Error", 22))
        Using f = Start()
            OpenTile(f, "Panel8")
            Click(f, "picStart")
            Assert.Equal({"WARNING", "UP", "DOWN"}, Status(f, 3))
            Assert.Equal("System Memory WARNING", Tip(f, "PictureBox31"))
            Assert.Equal("BIOS is working properly.", Tip(f, "PictureBox9"))
            Assert.Equal("CPU DOWN", Tip(f, "PictureBox15"))
            Assert.Equal({"3", "100 %", "1", "1"}, {Text(f, "lblitemno"), Text(f, "lblpercent"), Text(f, "lbl_warn"), Text(f, "lbl_down")})
            Assert.Equal("Zenvetix PC Diagnostics detected the following-", Text(f, "Label21"))
            ' Button4 opens the error browser, and the next test shows it hidden when a scan finds
            ' nothing.
            Assert.True(Ctl(f, "Button4").Visible)
            ' After the scan's start record come only the alert records; the BIOS, being UP, adds
            ' none between them.
            Assert.Equal({"Scan/UP/BIOS CPU Memory Diagnostic scan started.",
                          "PC System Memory Diagnostics/WARNING/System Memory WARNING",
                          "PC CPU Diagnostics/DOWN/CPU DOWN"}, LastRecords(3))
        End Using
    End Sub

    ' A rescan clears the last scan's alerts; a namespace the host does not serve fails every probe.
    <Fact>
    Sub UnservedNamespaceLeavesTheComponentsNotDetected()
        UseRepository(Bios & Memory(8, "OK") & Device("Win32_Processor", "CPU0", "Error"))
        Using f = Start()
            OpenTile(f, "Panel8")
            Click(f, "picStart")
            ' Repository serves only root\cimv2, so with this namespace each probe's query throws
            ' and every component is expected to end up ND.
            SetField(f, "wmprobe", "\root\default")
            Click(f, "picStart")
            Assert.Equal({"ND", "ND", "ND"}, Status(f, 3))
            Assert.Equal({"Not Detected", "Not Detected", "Not Detected"}, CType(Field(f, "sen_lmsg"), String()).Take(3))
            ' Zero here shows the first scan's DOWN CPU was not carried over into the rescan.
            Assert.Equal({"0", "0"}, {Text(f, "lbl_warn"), Text(f, "lbl_down")})
            Assert.Equal("Zenvetix PC Diagnostics detected 0 problems with PC hardware...", Text(f, "Label21"))
            Assert.False(Ctl(f, "Button4").Visible)
            ' The rescan logs its start record and nothing after it.
            Assert.Equal("Scan/UP/BIOS CPU Memory Diagnostic scan started.", LastRecords(1)(0))
        End Using
    End Sub

    <Fact>
    Sub PremiumTilesAreRefusedWhileFree()
        Using f = Start()
            Click(f, "Panel4", "pica5")
            For Each tile In {"Panel14", "Panel15", "Panel9", "Panel12"}
                ' Without SetPremium each tile shows lblug and leaves PanelB in front; the tile
                ' name is the assertion message, naming the tile that failed.
                Click(f, tile)
                Assert.True(Ctl(f, "lblug").Visible, tile)
                Assert.False(Ctl(f, "Panel1").Visible, tile)
                Assert.True(Ctl(f, "PanelB").Visible, tile)
            Next
        End Using
    End Sub

    ' Behind the gate: an absent pointing device is not a problem, and the hardware sheet opens up.
    <Fact>
    Sub PremiumKeyboardMouseScanRuns()
        ' Only a keyboard is in the repository, so the pointing device of the Panel9 group has no
        ' instance.
        UseRepository(Device("Win32_Keyboard", "Keyboard", "OK"))
        Using f = Start()
            SetPremium(f)
            OpenTile(f, "Panel9")
            Assert.True(Ctl(f, "Panel1").Visible)
            Click(f, "picStart")
            ' The absent mouse is ND, not DOWN, so it adds nothing to Label21's count of problems.
            Assert.Equal({"UP", "ND"}, Status(f, 2))
            Assert.Equal("The Keyboard is working properly.", Tip(f, "PictureBox21"))
            Assert.Equal("Zenvetix PC Diagnostics detected 0 problems with PC hardware...", Text(f, "Label21"))
            ' Read through Field as a ToolStripItem, since a menu item is not a Control.
            Assert.True(CType(Field(f, "HardwareToolStripMenuItem"), ToolStripItem).Enabled)
        End Using
    End Sub

    <Fact>
    Sub ErrorBrowserStepsThroughTheAlarms()
        ' The InterfaceType line is appended after Device's closing line feed, so it joins the
        ' disk's section, the last one in the file.
        UseRepository(Device("Win32_CDROMDrive", "DVD", "Stopping") &
                      Device("Win32_DiskDrive", "Disk", "Error") & "InterfaceType=SATA" & vbLf)
        Using f = Start()
            OpenTile(f, "Panel10")
            Click(f, "picStart", "Button4")
            Assert.True(Ctl(f, "Panel3").Visible)
            Dim shown = Function() Text(f, "Label32") & "/" & Text(f, "Label30")
            Assert.Equal("PC DVD Diagnostics/CD/DVD Drives WARNING", shown())
            Click(f, "picforw")
            Assert.Equal("PC Fixed Drive Diagnostics/Hard Drive DOWN", shown())
            ' Forward at the last alarm stays on it rather than wrapping round; PicBack below
            ' likewise stops at the first alarm.
            Click(f, "picforw")
            Assert.Equal("PC Fixed Drive Diagnostics/Hard Drive DOWN", shown())
            Click(f, "PicBack", "PicBack")
            Assert.Equal("PC DVD Diagnostics/CD/DVD Drives WARNING", shown())
            ' Picprevious steps back one screen at a time: Panel3 to PanelB, then PanelB to
            ' PanelA.
            Click(f, "Picprevious")
            Assert.True(Ctl(f, "PanelB").Visible)
            Assert.False(Ctl(f, "Panel1").Visible Or Ctl(f, "Panel3").Visible)
            Click(f, "Picprevious")
            Assert.True(Ctl(f, "PanelA").Visible)
        End Using
    End Sub
End Class
