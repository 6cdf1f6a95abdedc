' Job 6: the custom scan settings (Panel7, pica5, CheckBox1-32 on panelcustom) kept in
' csettings.ini, and the custom scan (Panel15, picStart) that probes only the ticked components.
Public Class CustomScanTests
    Inherits RepositoryTests

    Shared Function Ticked(f As Form) As String()
        Return Enumerable.Range(1, 32).Select(Function(k) "CheckBox" & k).Where(Function(n) CType(Ctl(f, n), CheckBox).Checked).ToArray()
    End Function

    Shared Function OpenSettings() As Form
        Dim f = Start()
        SetPremium(f)
        Click(f, "Panel7", "pica5")
        Return f
    End Function


    ' Restoring the boxes left csettings.ini empty (each box's save met the open reader), so the
    ' start after that lost them all.
    <Fact>
    Sub TickedBoxesAreSavedAndRestoredByTheNextStart()
        Dim saved As String()
        Using f = OpenSettings()
            Assert.True(Ctl(f, "panelcustom").Visible)
            Click(f, "CheckBox4", "CheckBox16", "CheckBox31")
            Assert.Equal({"CheckBox4", "CheckBox16", "CheckBox31"}, Ticked(f))
            saved = File.ReadAllLines(Path.Combine(DataDir, "csettings.ini"))
            Assert.Equal(Enumerable.Range(1, 32).Select(Function(k) CStr(k = 4 OrElse k = 16 OrElse k = 31)), saved)
        End Using
        Using f = Start(fresh:=False)
            Assert.Equal({"CheckBox4", "CheckBox16", "CheckBox31"}, Ticked(f))
        End Using
        Assert.Equal(saved, File.ReadAllLines(Path.Combine(DataDir, "csettings.ini")))
    End Sub

    ' The monitor box ran the OS probe, and a healthy monitor or slot was rated Not Detected.
    <Fact>
    Sub CustomScanProbesOnlyTheTickedComponents()
        UseRepository(String.Join(vbLf, "[Win32_DesktopMonitor]", "Availability=3", "ConfigManagerErrorCode=0", "Status=OK", "StatusInfo=3", "Name=Monitor",
                                  "[Win32_SystemSlot]", "Status=OK", "Name=Slot 1",
                                  "[Win32_Processor]", "Availability=3", "Status=OK", "Name=CPU0", ""))
        Using f = OpenSettings()
            Click(f, "CheckBox16", "CheckBox18", "Picprevious", "Panel4", "pica5", "Panel15", "picStart")
            Dim status = CType(Field(f, "sen_status"), String())
            Assert.Equal({10, 12}, Enumerable.Range(0, 32).Where(Function(k) status(k) <> "ND"))
            Assert.Equal({"UP", "UP"}, {status(10), status(12)})
            Assert.Equal({"PC Desktop Monitor Diagnostics", "PC P.C.I Diagnostics"},
                         CType(Ctl(f, "TreeView1"), TreeView).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            Assert.Equal({"2", "0", "0"}, {Text(f, "lblitemno"), Text(f, "lbl_warn"), Text(f, "lbl_down")})
            Assert.Equal({"Scan", "UP", "Custom scan started."}, LogLines().Take(3))
        End Using
    End Sub
End Class
