' Jobs 1 (the start-up sign-in), 9 and 10: signing in and registering the device through the account
' service stand-in, which always refuses, and the licence details.
Public Class AccountTests
    Const Free As String = "Zenvetix PC Diagnostics - FREE "

    Sub New()
        StartAccountService()
    End Sub

    <Fact>
    Sub ActivationIsRefusedAndLicenceStaysFree()
        Using f = Start()
            Click(f, "ActivateSubscriptionToolStripMenuItem")
            Assert.True(Ctl(f, "Panel24").Visible)
            Ctl(f, "txtun").Text = "user"
            Ctl(f, "txtpw").Text = "secret"
            Click(f, "Button7")
            Assert.Equal("Wrong Name or Password!", Text(f, "lblerr"))
            Assert.True(Ctl(f, "lblerr").Visible)
            Assert.False(CBool(Field(f, "prw")))
            Assert.Equal(Free, Text(f, "Label8"))

            Click(f, "LicenseDetailsToolStripMenuItem")
            Assert.True(Ctl(f, "Panel25").Visible)
            Assert.Equal(Environment.MachineName, Text(f, "lbldn"))
            Assert.Equal(Free, Text(f, "lbllt"))
        End Using
    End Sub

    ' An empty name or password stops at Button7; a blank name stops in logincn. None asks the service.
    <Theory>
    <InlineData("", "secret")>
    <InlineData("user", "")>
    <InlineData("   ", "secret")>
    Sub EmptyNameOrPasswordDoesNothing(name As String, password As String)
        Using f = Start()
            Click(f, "ActivateSubscriptionToolStripMenuItem")
            Ctl(f, "txtun").Text = name
            Ctl(f, "txtpw").Text = password
            Click(f, "Button7")
            Assert.Equal("", Text(f, "lblerr"))
            Assert.Equal(Free, Text(f, "Label8"))
        End Using
    End Sub

    ' A device saved as authorised signs in again at start-up; the refusal leaves it FREE.
    <Fact>
    Sub SavedAuthorisedDeviceIsRefusedAtStartUp()
        If Directory.Exists(DataDir) Then Directory.Delete(DataDir, True)
        Directory.CreateDirectory(DataDir)
        File.WriteAllText(Path.Combine(DataDir, "settings.xml"), String.Join(Environment.NewLine,
            "<?xml version=""1.0"" encoding=""utf-8"" standalone=""yes""?>", "<Root>", "  <vmdmset>",
            "    <usn>saved-user</usn>", "    <pw>saved-secret</pw>", "    <wmi>\root\cimv2</wmi>", "    <det>True</det>",
            "  </vmdmset>", "</Root>"))
        Using f = Start(fresh:=False)
            Assert.Equal("saved-user", Text(f, "txtun"))
            Assert.Equal("Wrong Name or Password!", Text(f, "lblerr"))
            Assert.False(CBool(Field(f, "prw")))
            Assert.Equal(Free, Text(f, "Label8"))
        End Using
    End Sub

    ' Registration after a good sign-in, behind the gate as the test's own call.
    <Fact>
    Sub RefusedDeviceRegistrationIsShownInRed()
        Using f = Start()
            SetPremium(f)
            Ctl(f, "txtun").Text = "user"
            Ctl(f, "txtpw").Text = "secret"
            GetType(GalmeVel.FrmMain).GetMethod("saveprobe", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing)
            Assert.Equal("Device " & Environment.MachineName & " not registered.", Text(f, "lblprobe"))
            Assert.Equal(Drawing.Color.Red, Ctl(f, "lblprobe").ForeColor)
        End Using
    End Sub
End Class
