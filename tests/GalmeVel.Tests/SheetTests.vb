' Jobs 7 and 8 on panelsheet: the log (menu Log) and the hardware sheet (menu Hardware), both
' premium, paged with Button2 (next), Button5 (back) and, for the log, TextBox1 + Button6.
Public Class SheetTests
    Inherits RepositoryTests

    ' What panelsheet shows: "lblfirst of lbllast", then each row that shows as
    ' "N name|message", with "|date" where the date shows and " *" where the icon shows.
    Shared Function Sheet(f As Form) As String()
        Dim rows = From n In Enumerable.Range(1, 16)
                   Where Ctl(f, "lbla" & n).Visible OrElse Ctl(f, "picu" & n).Visible
                   Select n & " " & Text(f, "lbla" & n) & "|" & Text(f, "lblm" & n) &
                          If(Ctl(f, "lbld" & n).Visible, "|" & Text(f, "lbld" & n), "") & If(Ctl(f, "picu" & n).Visible, " *", "")
        Return {Text(f, "lblfirst") & " of " & Text(f, "lbllast")}.Concat(rows).ToArray()
    End Function

    Shared Function Stamp(n As Integer) As String
        Return New DateTime(2026, 3, 1, 9, 0, 0).AddMinutes(n).ToString()
    End Function

    ' pcdlog.ini as save_log and st_alarm write it: name, status, message, date.
    Shared Sub WriteLog(count As Integer)
        Dim lines As New List(Of String)
        For n = 1 To count
            lines.AddRange({"Record " & n, {"UP", "WARNING", "DOWN"}(n Mod 3), "Message " & n, Stamp(n)})
        Next
        File.WriteAllLines(Path.Combine(DataDir, "pcdlog.ini"), lines)
    End Sub

    ' The page of a 40-record log that ends at record last, as Sheet gives it.
    Shared Function Page(first As Integer, last As Integer) As String()
        Return {last & " of 40"}.Concat(From n In Enumerable.Range(first, last - first + 1)
                                        Select (n - first + 1) & " Record " & n & "|Message " & n & "|" & Stamp(n) & " *").ToArray()
    End Function

    ' A short page's blank rows kept the page before's icons.
    <Fact>
    Sub LogGoesToARecordThenReopensAndPagesFortyRecordsToTheEndAndBack()
        Using f = Start()
            WriteLog(40)
            Click(f, "LogToolStripMenuItem")
            Assert.True(Ctl(f, "lblug").Visible)
            Assert.False(Ctl(f, "panelsheet").Visible)
            SetPremium(f)
            Click(f, "LogToolStripMenuItem")
            Assert.False(Ctl(f, "lblug").Visible)
            Assert.Equal({"Type", "Message", "Date"}, {Text(f, "Label50"), Text(f, "Label51"), Text(f, "Label52")})
            Assert.Equal(Page(1, 16), Sheet(f))
            Ctl(f, "TextBox1").Text = "20"
            Click(f, "Button6")
            Assert.Equal(Page(21, 36), Sheet(f))
            Click(f, "LogToolStripMenuItem", "Button5")
            Assert.Equal(Page(1, 16), Sheet(f))
            Click(f, "Button2")
            Assert.Equal(Page(17, 32), Sheet(f))
            Click(f, "Button2", "Button2")
            Assert.Equal(Page(33, 40), Sheet(f).Take(9))
            Assert.Equal("", Text(f, "lbla9") & Text(f, "lblm9") & Text(f, "lbld9"))
            Assert.Null(CType(Ctl(f, "picu9"), PictureBox).Image)
            Click(f, "Button5")
            Assert.Equal(Page(17, 32), Sheet(f))
            Click(f, "Button5")
            Assert.Equal(Page(1, 16), Sheet(f))
        End Using
    End Sub

    ' The log opened after the sheet kept the sheet's icons on its blank rows.
    <Fact>
    Sub HardwareSheetShowsTheFailingCpuOnPageTwo()
        UseRepository("[Win32_Bios]" & vbLf & "Status=OK" & vbLf & "Name=BIOS 1401" & vbLf &
                      "[Win32_PhysicalMemory]" & vbLf & "FormFactor=8" & vbLf & "Status=OK" & vbLf & "Name=DIMM 0" & vbLf &
                      "[Win32_Processor]" & vbLf & "Availability=3" & vbLf & "ConfigManagerErrorCode=22" & vbLf & "LastErrorCode=0" & vbLf &
                      "Status=Error" & vbLf & "StatusInfo=3" & vbLf & "Name=CPU0" & vbLf)
        Using f = Start()
            SetPremium(f)
            Click(f, "Panel4", "pica5", "Panel8", "picStart", "HardwareToolStripMenuItem")
            Dim page1 = {"16 of 32", "9 PC System Memory Diagnostics|System Memory is working properly. *"}
            Assert.Equal(page1, Sheet(f))
            Assert.Equal({"Component", "Message"}, {Text(f, "Label50"), Text(f, "Label51")})
            Assert.False(Ctl(f, "Label52").Visible Or Ctl(f, "Button6").Visible)
            Click(f, "Button2")
            Assert.Equal({"32 of 32", "9 PC BIOS Diagnostics|BIOS is working properly. *", "10 PC CPU Diagnostics|CPU DOWN *"}, Sheet(f))
            Click(f, "Button5")
            Assert.Equal(page1, Sheet(f))
            Click(f, "LogToolStripMenuItem")
            Assert.Equal("", Text(f, "lbla9"))
            Assert.Null(CType(Ctl(f, "picu9"), PictureBox).Image)
        End Using
    End Sub
End Class
