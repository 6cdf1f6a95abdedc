' Three probes query WMI through a ManagementScope built from wmprobe: one for desktop monitors,
' one for portable batteries and one for system slots. Each leaves its result in form fields that
' all three share. Each probe first clears sen_diag, fno, tmnwmi, tglwmi and sntem. It then walks
' the query results, storing a rating per device in the dia arrays at index fno and appending the
' device's raw values to a delimited summary. After the loop fno drops by one, and sen_diag
' becomes a tag, a backslash, that index and the summary. Since every probe clears sen_diag, a
' caller must read it before starting the next probe.
Imports System.Management

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills sen_diag with one summary record per desktop monitor and fills the four dia rating
    ''' arrays at the same index as each record.
    ''' </summary>
    Private Sub probe_monitor()
        ' Clearing the shared fields stops the previous probe's summary text and counter from
        ' carrying into this one, and sets the per-device index fno back to 0.
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        ' The connected scope's path string goes to the searcher below, so the query runs against
        ' the namespace named by wmprobe.
        Dim o As ManagementScope = New ManagementScope(wmprobe)
        o.Connect()

        ' Create the ManagementObjectSearcher instance
        Dim q As ManagementObjectSearcher
        Dim tmpstr As String
        Dim Availability As Integer
        Dim ConfigManagerErrorCode As Integer
        Dim LastErrorCode As Long
        Dim statinfo As Integer
        ' The selected properties are read and appended in this same order, which fixes the field
        ' order of each device record.
        q = New ManagementObjectSearcher(o.Path.ToString, "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name From Win32_DesktopMonitor")

        ' Execute the query and get resultant ManagementObjectCollection
        Dim queryCollection As ManagementObjectCollection
        queryCollection = q.Get()

        ' Loop through each ManagementObject in the collection and access their properties
        Dim m As ManagementObject
        For Each m In queryCollection
            ' Inside the loop, this makes a failing statement, such as ToLower on a null Status,
            ' fall through to the next line. One bad property therefore never stops the record or
            ' the loop, and the affected rating keeps the 0 left by the previous reset.
            On Error Resume Next

            '--------Availability---------------
            Availability = m.GetPropertyValue("Availability")
            ' A null Availability reads as 0 and matches no Case, so 0 is stored: tmpcolr is
            ' cleared after every store (Nothing before the first).
            Select Case Availability
                Case 1
                    tmpcolr = 6
                Case 2
                    tmpcolr = 6
                Case 3
                    tmpcolr = 2
                Case 4
                    tmpcolr = 6
                Case 5
                    tmpcolr = 6
                Case 6
                    tmpcolr = 6
                Case 7
                    tmpcolr = 12
                Case 8
                    tmpcolr = 6
                Case 9
                    tmpcolr = 6
                Case 10
                    tmpcolr = 12
                Case 11
                    tmpcolr = 12
                Case 12
                    tmpcolr = 12
                Case 13
                    tmpcolr = 2
                Case 14
                    tmpcolr = 6
                Case 15
                    tmpcolr = 2
                Case 16
                    tmpcolr = 2
                Case 17
                    tmpcolr = 6
                Case 18
                    tmpcolr = 6
                Case 19
                    tmpcolr = 12
                Case 20
                    tmpcolr = 6
                Case 21
                    tmpcolr = 2
            End Select
            ' The rating is stored at the device's index, so diaAvailability(0) belongs to the
            ' first monitor. Example: Availability 3 gives 2, 7 gives 12 and 5 gives 6.
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0

            ' Each device adds seven fields in select order,
            ' Availability;ConfigManagerErrorCode;ErrorDescription;LastErrorCode;Status;StatusInfo;Name|.
            ' The summary carries the raw code, not its rating.
            tmnwmi = tmnwmi + CStr(Availability) + ";"

            '-------ConfigManagerErrorCode----------
            ConfigManagerErrorCode = m.GetPropertyValue("ConfigManagerErrorCode")
            ' A null ConfigManagerErrorCode reads as 0 and so is rated 2. A code above 31
            ' matches no Case and stores 0.
            Select Case ConfigManagerErrorCode
                Case 0
                    tmpcolr = 2
                Case 1
                    tmpcolr = 6
                Case 2
                    tmpcolr = 6
                Case 3
                    tmpcolr = 6
                Case 4
                    tmpcolr = 6
                Case 5
                    tmpcolr = 6
                Case 6
                    tmpcolr = 6
                Case 7
                    tmpcolr = 6
                Case 8
                    tmpcolr = 6
                Case 9
                    tmpcolr = 6
                Case 10
                    tmpcolr = 6
                Case 11
                    tmpcolr = 12
                Case 12
                    tmpcolr = 6
                Case 13
                    tmpcolr = 6
                Case 14
                    tmpcolr = 6
                Case 15
                    tmpcolr = 12
                Case 16
                    tmpcolr = 6
                Case 17
                    tmpcolr = 6
                Case 18
                    tmpcolr = 6
                Case 19
                    tmpcolr = 12
                Case 20
                    tmpcolr = 12
                Case 21
                    tmpcolr = 12
                Case 22
                    tmpcolr = 12
                Case 23
                    tmpcolr = 12
                Case 24
                    tmpcolr = 12
                Case 25
                    tmpcolr = 6
                Case 26
                    tmpcolr = 6
                Case 27
                    tmpcolr = 6
                Case 28
                    tmpcolr = 12
                Case 29
                    tmpcolr = 12
                Case 30
                    tmpcolr = 12
                Case 31
                    tmpcolr = 12
            End Select
            ' Example: code 0 gives 2, code 1 gives 6 and code 11 gives 12.
            diaConfigManagerErrorCode(fno) = tmpcolr
            tmpcolr = 0

            tmnwmi = tmnwmi + CStr(ConfigManagerErrorCode) + ";"

            '-------ErrorDescription------------
            tmpstr = m.GetPropertyValue("ErrorDescription")
            ' In Visual Basic a null string compares equal to an empty one, so both are written as
            ' the literal null and the record keeps its seven fields.
            If tmpstr = "" Then
                tmpstr = "null"
            End If
            tmnwmi = tmnwmi + tmpstr + ";"
            tmpstr = ""

            '-------LastErrorCode-----------
            LastErrorCode = m.GetPropertyValue("LastErrorCode")
            ' LastErrorCode gets no rating. A null value converts to 0 and is written as 0, not as
            ' null like the text fields.
            tmnwmi += CStr(LastErrorCode) + ";"

            '-------Status------------------
            tmpstr = m.GetPropertyValue("Status")
            ' tmpstatus holds the copy used for the case-insensitive match, while tmpstr keeps the
            ' original casing for the summary.
            tmpstatus = tmpstr
            ' ToLower makes the match case-insensitive. An unlisted or null status stores 0.
            Select Case tmpstatus.ToLower
                Case "ok"
                    tmpcolr = 2
                Case "error"
                    tmpcolr = 12
                Case "degraded"
                    tmpcolr = 12
                Case "unknown"
                    tmpcolr = 2
                Case "pred fail"
                    tmpcolr = 12
                Case "starting"
                    tmpcolr = 2
                Case "stopping"
                    tmpcolr = 6
                Case "service"
                    tmpcolr = 2
                Case "stressed"
                    tmpcolr = 12
                Case "nonrecover"
                    tmpcolr = 12
                Case "no contact"
                    tmpcolr = 6
                Case "lost comm"
                    tmpcolr = 6
            End Select
            ' Example: OK lowers to ok and gives 2, Degraded gives 12 and No Contact gives 6.
            diastatus(fno) = tmpcolr
            tmpcolr = 0

            If tmpstr = "" Then
                tmpstr = "null"
            End If
            tmnwmi = tmnwmi + tmpstr + ";"
            tmpstr = ""

            '------StatusInfo1-------------
            statinfo = m.GetPropertyValue("StatusInfo")
            ' Only 1 to 5 are listed. Any other StatusInfo, including a null read as 0, stores 0.
            Select Case statinfo
                Case 1
                    tmpcolr = 2
                Case 2
                    tmpcolr = 2
                Case 3
                    tmpcolr = 2
                Case 4
                    tmpcolr = 6
                Case 5
                    tmpcolr = 2
            End Select
            ' Example: StatusInfo 4 gives 6 and 3 gives 2.
            diaStatusInfo(fno) = tmpcolr
            tmpcolr = 0

            ' This reset makes an unmatched Availability on the next device store 0 rather than
            ' this device's StatusInfo rating.
            tmpcolr = 0
            tmnwmi += CStr(statinfo) + ";"

            '------Name---------------
            tmpstr = ""
            ' tmpstr is cleared just before this read. If the read fails and the assignment is
            ' skipped, the empty string then becomes null instead of some earlier text.
            tmpstr = m.GetPropertyValue("Name")
            If tmpstr = "" Then
                tmpstr = "null"
            End If
            ' A bar ends each device record, so the summary splits on | into devices and then on ;
            ' into fields. A trailing | follows the last device.
            tmnwmi += tmpstr + "|"
            tmpstr = ""

            ' fno advances only after all four rating slots for this device have been written.
            fno += 1
            ' Each ManagementObject is disposed once its values are copied. The collection and
            ' searcher are disposed after the loop.
            m.Dispose()
        Next
        queryCollection.Dispose()
        q.Dispose()
        ' Lowering fno puts the last index in the header rather than the count. Example: two
        ' monitors leave fno at 2, so the header reads MONITOR \1;. With no monitors fno becomes
        ' -1 and sen_diag is MONITOR \-1; with nothing after it.
        fno -= 1
        sen_diag = "MONITOR \" + CStr(fno) + ";" + tmnwmi
    End Sub

    ''' <summary>
    ''' Follows the same steps as probe_monitor over Win32_PortableBattery with the tag PBATTERY.
    ''' The stored ratings here are QBColor results, which are RGB color values, not the small
    ''' numbers 2, 6 and 12 that the other two probes store.
    ''' </summary>
    Private Sub probe_pbattery()
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        Dim o As ManagementScope = New ManagementScope(wmprobe)
        o.Connect()

        ' Create the ManagementObjectSearcher instance
        Dim q As ManagementObjectSearcher
        Dim tmpstr As String
        Dim Availability As Integer
        Dim ConfigManagerErrorCode As Integer
        Dim LastErrorCode As Long
        Dim statinfo As Integer
        q = New ManagementObjectSearcher(o.Path.ToString, "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name From Win32_PortableBattery")

        ' Execute the query and get resultant ManagementObjectCollection
        Dim queryCollection As ManagementObjectCollection
        queryCollection = q.Get()

        ' Loop through each ManagementObject in the collection and access their properties
        Dim m As ManagementObject
        For Each m In queryCollection
            On Error Resume Next

            '--------Availability---------------
            Availability = m.GetPropertyValue("Availability")
            ' For Availability 5, 6, 14, 17 and 18 this table gives QBColor(14), where the monitor
            ' probe gives 6. A null or unlisted value stores 0, because tmpcolr was reset after
            ' the previous store.
            Select Case Availability
                Case 1
                    tmpcolr = QBColor(6)    'orange
                Case 2
                    tmpcolr = QBColor(6)    'orange
                Case 3
                    tmpcolr = QBColor(2)    'Green
                Case 4
                    tmpcolr = QBColor(6)    'orange
                Case 5
                    tmpcolr = QBColor(14)    'yellow
                Case 6
                    tmpcolr = QBColor(14)    'yellow
                Case 7
                    tmpcolr = QBColor(12)    'red
                Case 8
                    tmpcolr = QBColor(6)    'orange
                Case 9
                    tmpcolr = QBColor(6)    'orange
                Case 10
                    tmpcolr = QBColor(12)    'red
                Case 11
                    tmpcolr = QBColor(12)    'red
                Case 12
                    tmpcolr = QBColor(12)    'red
                Case 13
                    tmpcolr = QBColor(2)    'Green
                Case 14
                    tmpcolr = QBColor(14)    'yellow
                Case 15
                    tmpcolr = QBColor(2)    'Green
                Case 16
                    tmpcolr = QBColor(2)    'Green
                Case 17
                    tmpcolr = QBColor(14)    'yellow
                Case 18
                    tmpcolr = QBColor(14)    'yellow
                Case 19
                    tmpcolr = QBColor(12)    'red
                Case 20
                    tmpcolr = QBColor(6)    'orange
                Case 21
                    tmpcolr = QBColor(2)    'Green
            End Select
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0

            tmnwmi = tmnwmi + CStr(Availability) + ";"

            '-------ConfigManagerErrorCode----------
            ConfigManagerErrorCode = m.GetPropertyValue("ConfigManagerErrorCode")
            ' Same grouping as the monitor probe: 0 is green; 11, 15, 19 to 24 and 28 to 31 are
            ' red; the rest of 1 to 31 are orange. Codes above 31 store 0.
            Select Case ConfigManagerErrorCode
                Case 0
                    tmpcolr = QBColor(2)    'Green
                Case 1
                    tmpcolr = QBColor(6)    'orange
                Case 2
                    tmpcolr = QBColor(6)    'orange
                Case 3
                    tmpcolr = QBColor(6)    'orange
                Case 4
                    tmpcolr = QBColor(6)    'orange
                Case 5
                    tmpcolr = QBColor(6)    'orange
                Case 6
                    tmpcolr = QBColor(6)    'orange
                Case 7
                    tmpcolr = QBColor(6)    'orange
                Case 8
                    tmpcolr = QBColor(6)    'orange
                Case 9
                    tmpcolr = QBColor(6)    'orange
                Case 10
                    tmpcolr = QBColor(6)    'orange
                Case 11
                    tmpcolr = QBColor(12)    'red
                Case 12
                    tmpcolr = QBColor(6)    'orange
                Case 13
                    tmpcolr = QBColor(6)    'orange
                Case 14
                    tmpcolr = QBColor(6)    'orange
                Case 15
                    tmpcolr = QBColor(12)    'red
                Case 16
                    tmpcolr = QBColor(6)    'orange
                Case 17
                    tmpcolr = QBColor(6)    'orange
                Case 18
                    tmpcolr = QBColor(6)    'orange
                Case 19
                    tmpcolr = QBColor(12)    'red
                Case 20
                    tmpcolr = QBColor(12)    'red
                Case 21
                    tmpcolr = QBColor(12)    'red
                Case 22
                    tmpcolr = QBColor(12)    'red
                Case 23
                    tmpcolr = QBColor(12)    'red
                Case 24
                    tmpcolr = QBColor(12)    'red
                Case 25
                    tmpcolr = QBColor(6)    'orange
                Case 26
                    tmpcolr = QBColor(6)    'orange
                Case 27
                    tmpcolr = QBColor(6)    'orange
                Case 28
                    tmpcolr = QBColor(12)    'red
                Case 29
                    tmpcolr = QBColor(12)    'red
                Case 30
                    tmpcolr = QBColor(12)    'red
                Case 31
                    tmpcolr = QBColor(12)    'red
            End Select
            diaConfigManagerErrorCode(fno) = tmpcolr
            tmpcolr = 0

            tmnwmi = tmnwmi + CStr(ConfigManagerErrorCode) + ";"

            '-------ErrorDescription------------
            tmpstr = m.GetPropertyValue("ErrorDescription")
            If tmpstr = "" Then
                tmpstr = "null"
            End If
            tmnwmi = tmnwmi + tmpstr + ";"
            tmpstr = ""

            '-------LastErrorCode-----------
            LastErrorCode = m.GetPropertyValue("LastErrorCode")
            tmnwmi += CStr(LastErrorCode) + ";"

            '-------Status------------------
            tmpstr = m.GetPropertyValue("Status")
            tmpstatus = tmpstr
            ' A null Status makes ToLower fail, and the error resumes past the Select. diastatus
            ' then gets 0 and the summary gets null.
            Select Case tmpstatus.ToLower
                Case "ok"
                    tmpcolr = QBColor(2)    'Green
                Case "error"
                    tmpcolr = QBColor(12)    'red
                Case "degraded"
                    tmpcolr = QBColor(12)    'red
                Case "unknown"
                    tmpcolr = QBColor(2)    'Green
                Case "pred fail"
                    tmpcolr = QBColor(12)    'red
                Case "starting"
                    tmpcolr = QBColor(2)    'Green
                Case "stopping"
                    tmpcolr = QBColor(6)    'orange
                Case "service"
                    tmpcolr = QBColor(2)    'Green
                Case "stressed"
                    tmpcolr = QBColor(12)    'red
                Case "nonrecover"
                    tmpcolr = QBColor(12)    'red
                Case "no contact"
                    tmpcolr = QBColor(6)    'orange
                Case "lost comm"
                    tmpcolr = QBColor(6)    'orange
            End Select
            diastatus(fno) = tmpcolr
            tmpcolr = 0

            If tmpstr = "" Then
                tmpstr = "null"
            End If
            tmnwmi = tmnwmi + tmpstr + ";"
            tmpstr = ""

            '------StatusInfo1-------------
            statinfo = m.GetPropertyValue("StatusInfo")
            Select Case statinfo
                Case 1
                    tmpcolr = QBColor(2)    'Green
                Case 2
                    tmpcolr = QBColor(2)    'Green
                Case 3
                    tmpcolr = QBColor(2)    'Green
                Case 4
                    tmpcolr = QBColor(6)    'orange
                Case 5
                    tmpcolr = QBColor(2)    'Green
            End Select
            diaStatusInfo(fno) = tmpcolr
            tmpcolr = 0

            tmpcolr = 0
            tmnwmi += CStr(statinfo) + ";"

            '------Name---------------
            tmpstr = ""
            tmpstr = m.GetPropertyValue("Name")
            If tmpstr = "" Then
                tmpstr = "null"
            End If
            tmnwmi += tmpstr + "|"
            tmpstr = ""

            fno += 1
            m.Dispose()
        Next
        queryCollection.Dispose()
        q.Dispose()
        fno -= 1
        ' The header has the same form as the monitor probe. Example: one battery gives PBATTERY
        ' \0; followed by its seven-field record.
        sen_diag = "PBATTERY \" + CStr(fno) + ";" + tmnwmi
    End Sub

    ''' <summary>
    ''' Produces two fields per system slot, Status;Name|, under the tag "PCI". Only diastatus is
    ''' filled here; the other rating arrays are left as the last probe set them.
    ''' </summary>
    Sub probe_pci()
        ' tmnwmipci gathers all slot records. tmnwmi holds only the current slot and is cleared
        ' after each append.
        Dim tmnwmipci As String
        sntem = 0
        fno = 0
        sen_diag = ""
        tmnwmi = ""
        tglwmi = ""
        tmnwmipci = ""
        Dim o As ManagementScope = New ManagementScope(wmprobe)
        o.Connect()

        ' Create the ManagementObjectSearcher instance
        Dim q As ManagementObjectSearcher

        Dim PCIpowered As Boolean
        Dim statstr As String
        q = New ManagementObjectSearcher(o.Path.ToString, "Select PoweredOn, Status, Name From Win32_SystemSlot")

        ' Execute the query and get resultant ManagementObjectCollection
        Dim queryCollection As ManagementObjectCollection
        queryCollection = q.Get()

        ' Loop through each ManagementObject in the collection and access their properties
        Dim m As ManagementObject
        For Each m In queryCollection
            On Error Resume Next
            ' PoweredOn is read but does not feed the rating or the summary.
            PCIpowered = m.GetPropertyValue("PoweredOn")
            statstr = m.GetPropertyValue("Status")
            tmpstatus = statstr
            ' On a null Status this line fails and tmpstatus stays null. That matches none of the
            ' string cases, so the slot rates 0.
            tmpstatus = tmpstatus.ToLower
            Select Case tmpstatus
                Case "ok"
                    tmpcolr = 2
                Case "error"
                    tmpcolr = 12
                Case "degraded"
                    tmpcolr = 12
                Case "unknown"
                    tmpcolr = 2
                Case "pred fail"
                    tmpcolr = 12
                Case "starting"
                    tmpcolr = 2
                Case "stopping"
                    tmpcolr = 6
                Case "service"
                    tmpcolr = 2
                Case "stressed"
                    tmpcolr = 12
                Case "nonrecover"
                    tmpcolr = 12
                Case "no contact"
                    tmpcolr = 6
                Case "lost comm"
                    tmpcolr = 6
            End Select
            ' Example: OK gives 2, Error gives 12 and Lost Comm gives 6.
            diastatus(fno) = tmpcolr
            tmpcolr = 0
            ' This reset means an unlisted status on the next slot stores 0 instead of this slot's
            ' rating.
            tmpcolr = 0
            If statstr = "" Then
                statstr = "null"
            End If
            ' Status comes first, and a missing one is written as null, so each slot always adds
            ' two fields.
            tmnwmi = tmnwmi + statstr + ";"
            statstr = ""

            statstr = m.GetPropertyValue("Name")
            If statstr = "" Then
                statstr = "null"
            End If
            tmnwmi = tmnwmi + statstr + "|"
            statstr = ""
            ' Each slot's record is appended to the running summary, then tmnwmi is emptied below
            ' so the next slot starts fresh.
            tmnwmipci += tmnwmi


            fno += 1
            tmnwmi = ""
            m.Dispose()
        Next
        queryCollection.Dispose()
        q.Dispose()
        fno -= 1
        ' Example: three slots raise fno to 3, then to 2 after the decrement, so sen_diag reads
        ' PCI \2;Status;Name|Status;Name|Status;Name|. With no slots it reads PCI \-1;.
        sen_diag = "PCI \" + CStr(fno) + ";" + tmnwmipci
    End Sub
End Class
