Imports System.Management

Partial Public Class FrmMain
    Inherits Form

    '! PROBES !'
    '! /PROBES !'

    Private Sub probe_motherboard()
        ' Reads every Win32_MotherboardDevice, rates Availability, ConfigManagerErrorCode, Status
        ' and StatusInfo into the rating arrays, and builds the coded line in sen_diag.
        Dim availcode As Integer
        ' wmitext carries ErrorDescription, Status and Name in turn and is set to "" after each
        ' use. A string read that fails under On Error Resume Next therefore leaves "" and is
        ' written as "null", not as the previous field's text.
        Dim wmitext As String
        Dim cfgcode As Integer
        Dim statinfocode As Integer
        Dim lasterrcode As Long
        ' The probes share these fields, so each call clears them first. sen_diag then holds only
        ' the last probe's line.
        sen_diag = ""
        ' fno is both the write index into the four rating arrays and the running device count.
        ' Starting at 0 makes the first device fill slot 0.
        fno = 0
        ' tmnwmi collects every device record of this call and is joined into sen_diag only after
        ' the loop.
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        ' wmprobe gives the namespace path, and the searcher below gets the connected scope's path
        ' as a string, so both address the same namespace.
        Dim scope As New ManagementScope(wmprobe)
        Dim mo As ManagementObject
        Dim mc As ManagementObjectCollection
        scope.Connect()
        Dim search As New ManagementObjectSearcher(scope.Path.ToString(), "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name From Win32_MotherboardDevice")
        ' Get runs the query. An empty result skips the loop, leaving fno at 0 and tmnwmi empty.
        mc = search.Get()
        For Each mo In mc
            ' From here to the end of the method, any failing statement is skipped and execution
            ' goes on with the next one. scope.Connect and search.Get run before this line, so
            ' their failures still reach the caller. A read that fails leaves the variable holding
            ' the previous device's value.
            On Error Resume Next
            ' The property comes back as an Object and is converted on assignment. A null value
            ' becomes 0, which no case matches.
            availcode = mo.GetPropertyValue("Availability")
            Select Case availcode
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
                Case 6
                    tmpcolr = 2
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
                    tmpcolr = 2
                Case 19
                    tmpcolr = 2
                Case 20
                    tmpcolr = 6
                Case 21
                    tmpcolr = 2
            End Select
            ' The rating goes to the slot whose index equals this device's position among the
            ' records, counting from 0. If the store fails it is skipped, and the text fields are
            ' still appended.
            diaAvailability(fno) = tmpcolr
            ' Resetting here makes an unmatched ConfigManagerErrorCode store 0 rather than this
            ' device's Availability rating. For example, Availability 3 rates 2, and a following
            ' code of 40 then stores 0, not 2.
            tmpcolr = 0
            ' Each device adds seven fields in query order:
            ' Availability;ConfigManagerErrorCode;ErrorDescription;LastErrorCode;Status;StatusInfo;Name.
            ' The "|" after Name ends the record.
            tmnwmi = tmnwmi & availcode & ";"
            cfgcode = mo.GetPropertyValue("ConfigManagerErrorCode")
            ' A code with no case here stores 0.
            Select Case cfgcode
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
            ' This uses the same index fno as diaAvailability, so slot fno of every rating array
            ' describes the same device.
            diaConfigManagerErrorCode(fno) = tmpcolr
            tmpcolr = 0
            ' The raw code is written even when it had no case and rated 0, so a reader still sees
            ' values such as 40.
            tmnwmi = tmnwmi & cfgcode & ";"
            wmitext = mo.GetPropertyValue("ErrorDescription")
            ' A null or empty text compares equal to "" here. "null" keeps the field in place so
            ' the record still has seven fields.
            If wmitext = "" Then
                wmitext = "null"
            End If
            ' ErrorDescription is appended as read. A ";" or "|" inside it shifts the fields a
            ' reader splits out.
            tmnwmi = tmnwmi & wmitext & ";"
            wmitext = ""
            ' LastErrorCode is a UInt32, so lasterrcode is a Long that holds every code.
            lasterrcode = mo.GetPropertyValue("LastErrorCode")
            ' & turns the Long into its decimal text, so 0 is written as "0".
            tmnwmi = tmnwmi & lasterrcode & ";"
            wmitext = mo.GetPropertyValue("Status")
            ' tmpstatus is a form-level field shared with the other probes. Only it is lowered,
            ' and wmitext keeps the text as read for the record.
            tmpstatus = wmitext
            ' A null Status makes ToLower fail. The error is skipped, the whole Select is passed
            ' over, and diastatus gets 0.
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
            ' Matching uses the lowered text, so "Degraded" and "DEGRADED" both rate 12. A status
            ' not in the list stores 0.
            diastatus(fno) = tmpcolr
            tmpcolr = 0
            ' The test is on wmitext, so the record keeps the original casing: "OK" is written as
            ' "OK" though it was matched as "ok".
            If wmitext = "" Then
                wmitext = "null"
            End If
            tmnwmi = tmnwmi & wmitext & ";"
            wmitext = ""
            statinfocode = mo.GetPropertyValue("StatusInfo")
            ' StatusInfo values outside 1 to 5, including a null read as 0, store 0.
            Select Case statinfocode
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
            diaStatusInfo(fno) = tmpcolr
            tmpcolr = 0
            ' Cleared so that an Availability value with no case on the next device stores 0
            ' rather than this device's StatusInfo rating.
            tmpcolr = 0
            ' The raw StatusInfo follows its rating store and becomes the sixth field of the
            ' record.
            tmnwmi = tmnwmi & statinfocode & ";"
            wmitext = ""
            ' Name is the last field, so "|" follows it instead of ";".
            wmitext = mo.GetPropertyValue("Name")
            If wmitext = "" Then
                wmitext = "null"
            End If
            tmnwmi = tmnwmi & wmitext & "|"
            wmitext = ""
            ' fno advances once per enumerated device even when reads failed, so each device
            ' yields exactly one record and one array slot.
            fno = fno + 1
            ' Each ManagementObject is disposed once its record is built. The collection and
            ' searcher are disposed only after the loop.
            mo.Dispose()
        Next
        mc.Dispose()
        search.Dispose()
        ' The count becomes the last index. Two devices give "MOTHERBOARD \1;" followed by two
        ' records, and none gives "MOTHERBOARD \-1;" with nothing after it. fno also stays as the
        ' last filled slot of the rating arrays.
        fno = fno - 1
        ' The header is the tag, a space, a backslash, the last index and ";". tmnwmi follows
        ' unchanged and already ends in "|" when any device was read.
        sen_diag = "MOTHERBOARD \" & fno & ";" & tmnwmi
    End Sub


    ''' <summary>
    ''' Same steps and record layout as probe_motherboard, for Win32_ParallelPort. A machine without
    ''' parallel ports yields only "PARALLEL \-1;".
    ''' </summary>
    Private Sub probe_parallel()
        ' These locals start fresh on every call, the numbers at 0 and wmitext as Nothing, which
        ' the "" tests treat as empty.
        Dim availcode As Integer
        Dim wmitext As String
        Dim cfgcode As Integer
        Dim statinfocode As Integer
        Dim lasterrcode As Long
        ' Shared fields are cleared as in probe_motherboard, so a failure in Connect or Get leaves
        ' sen_diag empty rather than holding the previous probe's line.
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        Dim scope As New ManagementScope(wmprobe)
        Dim mo As ManagementObject
        Dim mc As ManagementObjectCollection
        scope.Connect()
        ' The seven properties are read in the same order as in probe_motherboard, so the two
        ' lines match field for field.
        Dim search As New ManagementObjectSearcher(scope.Path.ToString(), "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name From Win32_ParallelPort")
        mc = search.Get()
        For Each mo In mc
            ' Only statements from here on run with errors skipped. Failures in Connect and Get
            ' still reach the caller.
            On Error Resume Next
            availcode = mo.GetPropertyValue("Availability")
            ' The Availability ratings match probe_motherboard case for case: for example, 3 rates
            ' 2, 4 rates 6 and 7 rates 12.
            Select Case availcode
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
                Case 6
                    tmpcolr = 2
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
                    tmpcolr = 2
                Case 19
                    tmpcolr = 2
                Case 20
                    tmpcolr = 6
                Case 21
                    tmpcolr = 2
            End Select
            ' Slot fno here lines up with the fno-th PARALLEL record. Slots past the port count
            ' keep whatever an earlier probe stored.
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & availcode & ";"
            cfgcode = mo.GetPropertyValue("ConfigManagerErrorCode")
            Select Case cfgcode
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
            diaConfigManagerErrorCode(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & cfgcode & ";"
            wmitext = mo.GetPropertyValue("ErrorDescription")
            If wmitext = "" Then
                wmitext = "null"
            End If
            tmnwmi = tmnwmi & wmitext & ";"
            wmitext = ""
            lasterrcode = mo.GetPropertyValue("LastErrorCode")
            tmnwmi = tmnwmi & lasterrcode & ";"
            wmitext = mo.GetPropertyValue("Status")
            ' wmitext keeps the Status text as read for the record, and only tmpstatus is lowered
            ' for matching.
            tmpstatus = wmitext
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
            diastatus(fno) = tmpcolr
            tmpcolr = 0
            If wmitext = "" Then
                wmitext = "null"
            End If
            tmnwmi = tmnwmi & wmitext & ";"
            wmitext = ""
            statinfocode = mo.GetPropertyValue("StatusInfo")
            Select Case statinfocode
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
            diaStatusInfo(fno) = tmpcolr
            ' This single reset is enough: tmpcolr is 0 when the next port's Availability Select
            ' begins, so an unmatched value there stores 0.
            tmpcolr = 0
            tmnwmi = tmnwmi & statinfocode & ";"
            wmitext = ""
            wmitext = mo.GetPropertyValue("Name")
            If wmitext = "" Then
                wmitext = "null"
            End If
            tmnwmi = tmnwmi & wmitext & "|"
            wmitext = ""
            ' fno counts every enumerated port, including ones whose reads failed.
            fno = fno + 1
            mo.Dispose()
        Next
        mc.Dispose()
        search.Dispose()
        ' With one port fno goes from 1 to 0, giving "PARALLEL \0;" followed by one seven-field
        ' record.
        fno = fno - 1
        sen_diag = "PARALLEL \" & fno & ";" & tmnwmi
    End Sub

    ''' <summary>
    ''' Reads only Status and Name of Win32_OperatingSystem, giving two-field records. The running
    ''' system is one instance, so the line is normally "OS \0;" followed by one record. Only
    ''' diastatus is written; the other rating arrays keep what an earlier probe put there.
    ''' </summary>
    Public Sub probe_os()
        ' sntem and tglwmi are cleared as in the other probes but are not written again in this
        ' method.
        sntem = 0
        Dim wmitext As String
        fno = 0
        sen_diag = ""
        tmnwmi = ""
        tglwmi = ""
        Dim scope As New ManagementScope(wmprobe)
        Dim mo As ManagementObject
        Dim mc As ManagementObjectCollection
        scope.Connect()
        ' Only two properties are requested, so each record is Status;Name| with no numeric
        ' fields.
        Dim search As New ManagementObjectSearcher(scope.Path.ToString(), "Select Status, Name From Win32_OperatingSystem")
        mc = search.Get()
        For Each mo In mc
            ' Errors inside the loop are skipped from here on, while Connect and Get failures
            ' above still reach the caller.
            On Error Resume Next
            wmitext = mo.GetPropertyValue("Status")
            tmpstatus = wmitext
            ' If Status is null, ToLower fails and is skipped, so tmpstatus stays null. The Select
            ' then matches no case, and the value left by the last reset is stored.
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
            ' With the usual single instance only diastatus(0) is written, and higher slots are
            ' not touched.
            diastatus(fno) = tmpcolr
            tmpcolr = 0
            If wmitext = "" Then
                wmitext = "null"
            End If
            ' The Status text keeps its original casing in the record, although it was matched in
            ' lower case.
            tmnwmi = tmnwmi & wmitext & ";"
            wmitext = ""
            wmitext = mo.GetPropertyValue("Name")
            If wmitext = "" Then
                wmitext = "null"
            End If
            ' Name is appended as read. Any "|" inside it is not escaped, so a reader splitting on
            ' "|" sees extra pieces.
            tmnwmi = tmnwmi & wmitext & "|"
            wmitext = ""
            ' fno rises once per instance, so one instance leaves it at 1 here.
            fno = fno + 1
            mo.Dispose()
        Next
        mc.Dispose()
        search.Dispose()
        ' This turns the count into the last index: 1 becomes 0, and with no instance the result
        ' is -1.
        fno = fno - 1
        ' The line is "OS \", the last index, ";" and the records, for example "OS \0;" followed
        ' by one two-field record.
        sen_diag = "OS \" & fno & ";" & tmnwmi
    End Sub
End Class
