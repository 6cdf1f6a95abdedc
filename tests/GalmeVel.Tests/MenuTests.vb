' Jobs 11 and 12: About and Settings from the menu. The links (job 13) open a browser through
' xdg-open and Exit (job 14) ends the process, so neither is run here.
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
End Class
