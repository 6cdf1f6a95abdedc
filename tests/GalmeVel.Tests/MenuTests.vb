' Jobs 11 to 13: About, Settings and the links from the menu. Exit (job 14) ends the process, so it
' is not run here.
Public Class MenuTests

    <Fact>
    Sub AboutShowsTheVersion()
        Using f = Start()
            Click(f, "AboutGalmeVelToolStripMenuItem")
            Assert.True(Ctl(f, "Panel16").Visible)
            Dim version = GetType(GalmeVel.FrmMain).Assembly.GetCustomAttribute(Of AssemblyInformationalVersionAttribute)()
            Assert.Equal("Version: " & version.InformationalVersion, Text(f, "lblversion"))
        End Using
    End Sub

    ' The namespace is saved to settings.xml, encrypted at the next start and read back; the scans use it.
    <Fact>
    Sub SavedNamespaceComesBackAndScansOverIt()
        Using f = Start()
            Click(f, "SettingsToolStripMenuItem")
            Assert.True(Ctl(f, "Panel27").Visible)
            Ctl(f, "TextBox3").Text = "\root\nowhere"
            Click(f, "Button11")
        End Using
        Using f = Start(fresh:=False)
            Assert.Equal("\root\nowhere", Text(f, "TextBox3"))
            Click(f, "Panel4", "pica5", "Panel8", "picStart")
            Assert.Equal({"ND", "ND", "ND"}, CType(Field(f, "sen_status"), String()).Take(3))
            Assert.Equal("Not Detected", Text(f, "lblm2"))
        End Using
    End Sub

    <Fact>
    Sub ResetNamespaceComesBackAsDefault()
        Using f = Start()
            Ctl(f, "TextBox3").Text = "\root\nowhere"
            Click(f, "Button11", "Button12")
        End Using
        Using f = Start(fresh:=False)
            Assert.Equal("\root\cimv2", Text(f, "TextBox3"))
        End Using
    End Sub

    ' The links go to the desktop's opener; a recording xdg-open first in PATH takes their URLs.
    <Fact>
    Sub LinksHandTheirPagesToXdgOpen()
        Dim bin = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "galmevel-opener")).FullName
        Dim record = Path.Combine(bin, "urls")
        File.Delete(record)
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & record & """" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(bin, "xdg-open") & """").WaitForExit()
        Dim path0 = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & path0)
        Try
            Using f = Start()
                Click(f, "HelpToolStripMenuItem", "PurchasePremiumVersionToolStripMenuItem")
                Dim deadline = Date.Now.AddSeconds(10)
                While (Not File.Exists(record) OrElse File.ReadAllLines(record).Length < 2) AndAlso Date.Now < deadline
                    Threading.Thread.Sleep(100)
                End While
                Assert.Equal({"https://www.pcd-vendor.example/pc_diagnostics.aspx", "https://www.pcd-vendor.example/support/pcd/default.aspx"}, File.ReadAllLines(record).OrderBy(Function(u) u))
            End Using
        Finally
            Environment.SetEnvironmentVariable("PATH", path0)
        End Try
    End Sub
End Class
