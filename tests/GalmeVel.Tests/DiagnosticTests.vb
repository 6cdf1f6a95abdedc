' Job 5: the diagnostic scan (Panel13, pica5) over a repository the test writes, then the drill-down
' from a TreeView1 node to its channels on Panel11 and a channel's properties on Panel2.
Public Class DiagnosticTests
    Inherits RepositoryTests

    ' A healthy device's repository section; extra Property=Value lines override the defaults.
    Shared Function Device(wmiClass As String, name As String, ParamArray extra() As String) As String
        Return String.Join(vbLf, {"[" & wmiClass & "]", "Availability=3", "ConfigManagerErrorCode=0", "LastErrorCode=0",
                                  "Status=OK", "StatusInfo=3", "Name=" & name}.Concat(extra)) & vbLf
    End Function

    Shared Function Adapter(name As String, maker As String) As String
        Return Device("Win32_NetworkAdapter", name, "AdapterType=Ethernet 802.3", "Manufacturer=" & maker)
    End Function

    ' Selecting a node raises AfterSelect, as a user's click does.
    Shared Sub SelectNode(f As Form, text As String)
        Dim tree = CType(Ctl(f, "TreeView1"), TreeView)
        tree.SelectedNode = tree.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = text)
        Application.DoEvents()
    End Sub

    Shared Function Shown(f As Form) As String()
        Return Enumerable.Range(0, 8).Where(Function(k) Ctl(f, "ImageButton" & k).Visible).Select(Function(k) "ImageButton" & k).ToArray()
    End Function

    Shared Function Scan() As Form
        Dim f = Start()
        SetPremium(f)
        Click(f, "Panel13", "pica5")
        Return f
    End Function


    ' Two SCSI controllers (a doubled header backslash listed only the first), the failing one's
    ' properties and summary lines (description and code were swapped; a code past Integer kept the
    ' one before), StatusInfo 5 coloured, and the next one's unlisted status (it kept the red); four
    ' Ethernet adapters past a rejected one (its record leaked into the next channel), the fourth
    ' opened from ImageButton5.
    <Fact>
    Sub ScanDrillsDownToEachDeviceOfAComponent()
        UseRepository(Device("Win32_SCSIController", "SCSI 0", "Status=Stopped") &
                      Device("Win32_SCSIController", "SCSI 1", "Status=Error", "StatusInfo=5", "ErrorDescription=Bus reset timed out", "LastErrorCode=3221225477") &
                      Adapter("Intel NIC A", "Intel") & Adapter("Realtek NIC", "Realtek") &
                      Adapter("Intel NIC B", "Intel") & Adapter("Intel NIC C", "Intel") & Adapter("Intel NIC D", "Intel"))
        Using f = Scan()
            Dim tree = CType(Ctl(f, "TreeView1"), TreeView)
            Assert.Equal(32, tree.Nodes.Count)
            Assert.Equal({"1", "0"}, {Text(f, "lbl_down"), Text(f, "lbl_warn")})

            SelectNode(f, "PC SCSI Diagnostics")
            Assert.Equal(0, tree.SelectedNode.ImageIndex)
            Assert.Equal({"ImageButton4", "ImageButton6"}, Shown(f))
            Click(f, "ImageButton6")
            Assert.Equal({"SCSI 1", "Error", "Not Applicable", "Bus reset timed out", "3221225477", "Channel 1"},
                         {Text(f, "Label58"), Text(f, "Label1144"), Text(f, "Label1145"), Text(f, "Label1142"), Text(f, "Label1143"), Text(f, "Label1")})
            Assert.True(Ctl(f, "Imga2").Visible)
            Dim summary = Text(f, "TextBox2").Split({vbCrLf}, StringSplitOptions.None)
            Assert.Contains("Name: SCSI 1", summary)
            Assert.Contains("Error Description: Bus reset timed out", summary)
            Assert.Contains("Last Error Code: 3221225477", summary)
            Click(f, "ImageButton4")
            Assert.Equal("Stopped", Text(f, "Label1144"))
            Assert.NotEqual(Ctl(f, "lblred").BackColor, Ctl(f, "Label1144").ForeColor)

            SelectNode(f, "PC Ethernet Diagnostics")
            Assert.Equal({"ImageButton2", "ImageButton3", "ImageButton4", "ImageButton5"}, Shown(f))
            Click(f, "ImageButton3")
            Assert.Equal("Intel NIC B", Text(f, "Label58"))
            Click(f, "ImageButton5")
            Assert.Equal({"Intel NIC D", "Channel 3"}, {Text(f, "Label58"), Text(f, "Label1")})
        End Using
    End Sub

    ' Each component rated and listed by its own devices: a keyboard down after one that warns
    ' (the loop stopped at the warning), a serial port whose StatusInfo is Not Applicable (rated a
    ' warning); a disk with no InterfaceType, a module with no FormFactor and an Intel adapter with
    ' no maker (each took the device before's value); infra-red on its one button (ImageButton6
    ' showed too). The bar grows by about 45 pixels a step (6 at USB, and back at CPU) and the
    ' namespace setting stays (the SCSI probe put its own in).
    <Fact>
    Sub ScanRatesAndListsEachDeviceByItsOwnValues()
        UseRepository(Device("Win32_Keyboard", "Keyboard A", "Status=Stopping") & Device("Win32_Keyboard", "Keyboard B", "Status=Error") &
                      Device("Win32_SerialPort", "COM1", "StatusInfo=5") &
                      Device("Win32_DiskDrive", "Disk 0", "InterfaceType=IDE") & Device("Win32_DiskDrive", "Disk 1") &
                      String.Join(vbLf, "[Win32_PhysicalMemory]", "FormFactor=0", "Name=DIMM 0", "[Win32_PhysicalMemory]", "Status=OK", "Name=DIMM 1", "") &
                      Adapter("Kernel Debug", "Microsoft") & Device("Win32_NetworkAdapter", "Intel NIC", "AdapterType=Ethernet 802.3") &
                      Device("Win32_InfraredDevice", "IrDA"))
        Using f = Start()
            Dim widths As New List(Of Integer)
            AddHandler Ctl(f, "picpercent").SizeChanged, Sub(s, e) widths.Add(CType(s, Control).Width)
            SetPremium(f)
            Click(f, "Panel13", "pica5")
            Dim names = CType(Field(f, "sen_name"), String())
            Dim status = CType(Field(f, "sen_status"), String())
            Assert.Equal({"DOWN", "UP"}, {"PC Keyboard Diagnostics", "PC Serial Diagnostics"}.Select(Function(n) status(Array.IndexOf(names, n))))
            Assert.Equal({"1", "0"}, {Text(f, "lbl_down"), Text(f, "lbl_warn")})
            For Each node In {"PC Fixed Drive Diagnostics", "PC System Memory Diagnostics", "PC Ethernet Diagnostics"}
                SelectNode(f, node)
                Assert.Single(Shown(f))
            Next
            SelectNode(f, "PC InfraRed Diagnostics")
            Assert.Equal({"ImageButton2"}, Shown(f))
            Assert.All(widths.Zip(widths.Skip(1), Function(a, b) b - a), Sub(d) Assert.InRange(d, 35, 46))
            Assert.Equal("\root\cimv2", Field(f, "wmprobe"))
        End Using
    End Sub

    ' A second scan counted on from the first one's totals.
    <Fact>
    Sub SecondScanCountsOnlyItsOwnFindings()
        UseRepository(Device("Win32_Keyboard", "Keyboard", "Status=Error") & Device("Win32_Fan", "Fan", "Status=Stopping"))
        Using f = Scan()
            Click(f, "pica5")
            Assert.Equal({"32", "1", "1"}, {Text(f, "lblitemno"), Text(f, "lbl_down"), Text(f, "lbl_warn")})
        End Using
    End Sub
End Class
