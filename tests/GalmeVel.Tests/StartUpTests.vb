''' <summary>
''' Checks a first start from an emptied data folder: settings end up only in encrypted form, the
''' machine name shows, and the title reports the free state.
''' </summary>
Public Class StartUpTests
    <Fact>
    Sub FirstStartEncryptsSettingsAndShowsFreeState()
        Using f = Start()
            Assert.True(File.Exists(Path.Combine(DataDir, "vsettings.xml")))
            ' Start deletes the data folder first, so no plain settings file may remain once the
            ' form is shown.
            Assert.False(File.Exists(Path.Combine(DataDir, "settings.xml")))
            Assert.Equal(Environment.MachineName, Text(f, "lblsystem"))
            Assert.Equal("Zenvetix PC Diagnostics - FREE ", Text(f, "Label8"))
            Assert.True(Ctl(f, "PanelA").Visible)
        End Using
    End Sub
End Class
