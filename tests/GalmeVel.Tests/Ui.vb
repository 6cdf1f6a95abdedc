' Drives FrmMain as the program does: the form is created and shown, its controls are reached
' through reflection and clicked as a user would click them.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Ui
    Public ReadOnly DataDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Zenvetix PCD")
    Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ' A new FrmMain, shown; fresh empties the data folder first, as on a first run.
    Function Start(Optional fresh As Boolean = True) As Form
        If fresh AndAlso Directory.Exists(DataDir) Then Directory.Delete(DataDir, True)
        Dim f As New GalmeVel.FrmMain()
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ' A plain field, or a WithEvents control (which Visual Basic compiles to a property).
    Function Field(f As Form, name As String) As Object
        Dim fi = GetType(GalmeVel.FrmMain).GetField(name, Flags)
        If fi Is Nothing Then Return GetType(GalmeVel.FrmMain).GetProperty(name, Flags).GetValue(f)
        Return fi.GetValue(f)
    End Function

    Sub SetField(f As Form, name As String, value As Object)
        GetType(GalmeVel.FrmMain).GetField(name, Flags).SetValue(f, value)
    End Sub

    Function Ctl(f As Form, name As String) As Control
        Return CType(Field(f, name), Control)
    End Function

    Function Text(f As Form, name As String) As String
        Return Ctl(f, name).Text
    End Function

    Sub Click(f As Form, ParamArray names() As String)
        For Each name In names
            Dim c = Field(f, name)
            If TypeOf c Is ToolStripItem Then
                CType(c, ToolStripItem).PerformClick()
            Else
                GetType(Control).GetMethod("OnClick", Flags).Invoke(c, {EventArgs.Empty})
            End If
            Application.DoEvents()
        Next
    End Sub

    ' Premium as the test's own call: prw is set only by a sign-in the account service accepts.
    Sub SetPremium(f As Form)
        SetField(f, "prw", True)
    End Sub

    ' The WMI stand-in reads its devices from this repository text for the scans that follow.
    Sub UseRepository(text As String)
        Dim file = Path.Combine(Path.GetTempPath(), "galmevel-repository.ini")
        IO.File.WriteAllText(file, text)
        Environment.SetEnvironmentVariable("WMI_REPOSITORY", file)
    End Sub

    Function LogLines() As String()
        Dim file = Path.Combine(DataDir, "pcdlog.ini")
        If Not IO.File.Exists(file) Then Return New String() {}
        Return IO.File.ReadAllLines(file)
    End Function

    Private service As Process

    ' The account service stand-in on localhost:8731, where the program's setting points.
    Sub StartAccountService()
        If service IsNot Nothing Then Return
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AccountService.exe")
        service = Process.Start(New ProcessStartInfo("mono", """" & exe & """ 8731") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        service.StandardOutput.ReadLine()
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() service.Kill()
    End Sub
End Module

' Tests that write their own WMI repository; later classes get the stand-in's own back.
Public MustInherit Class RepositoryTests
    Implements IDisposable

    Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("WMI_REPOSITORY", Nothing)
    End Sub
End Class
