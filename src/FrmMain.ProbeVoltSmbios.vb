Imports System.Management

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every Win32_VoltageProbe instance and builds sen_diag as "VOLTP \" plus a header
    ''' number and one record per probe. Grades are 2 for fine, 6 for warning and 12 for failure,
    ''' stored per probe at index fno.
    ''' </summary>
    Private Sub probe_volt()


        ' These fields are shared with probe_smbios, so they are cleared first; otherwise a second
        ' run would append to the previous report.
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""

        sntem = 0

        Dim namex, dscrpt As String
        Dim accd, cmerd As Integer, lercd As Long, stinf As Integer


        Dim mgtm As New ManagementScope(wmprobe)
        ' Connecting here makes a bad wmprobe path fail before the query. This call and query.Get
        ' run before On Error Resume Next, so their errors reach the caller.
        mgtm.Connect()

        Dim query As New ManagementObjectSearcher(mgtm.Path.ToString(), "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name  From Win32_VoltageProbe")
        Dim colm As ManagementObjectCollection = query.Get()
        Dim mobj As ManagementObject
        For Each mobj In colm

            ' From here to the end of the method any runtime error skips to the next statement, so
            ' a failing property read leaves the previous value in place and the record is still
            ' written.
            On Error Resume Next
            accd = mobj.GetPropertyValue("Availability")
            ' Codes outside 1 to 21 match no case and grade as 0, the value tmpcolr is reset to.
            Select Case accd
                Case 1  '"Other"
                    tmpcolr = 2
                Case 2  '"Unknown"
                    tmpcolr = 2
                Case 3  '"Running or full power"
                    tmpcolr = 2
                Case 4  '"Warning"
                    tmpcolr = 6
                Case 5  '"In Test"
                    tmpcolr = 2
                Case 6  '"Not Applicable"
                    tmpcolr = 2
                Case 7  '"Power Off"
                    tmpcolr = 12
                Case 8  '"Off Line"
                    tmpcolr = 6
                Case 9  '"Off Duty"
                    tmpcolr = 6
                Case 10 '"Degraded"
                    tmpcolr = 12
                Case 11 '"Not Installed"
                    tmpcolr = 12
                Case 12 '"Install Error"
                    tmpcolr = 12
                Case 13 '"Power Save - Unknown"
                    tmpcolr = 2
                Case 14  '"Power Save - Low Power Mode"
                    tmpcolr = 6
                Case 15  '"Power Save - Standby"
                    tmpcolr = 2
                Case 16  '"Power Cycle"
                    tmpcolr = 2
                Case 17  '"Power Save - Warning"
                    tmpcolr = 6
                Case 18  '"Paused"
                    tmpcolr = 2
                Case 19  '"Not Ready"
                    tmpcolr = 2
                Case 20 '"Not Configured"
                    tmpcolr = 6
                Case 21   '"Quiesced"
                    tmpcolr = 2
            End Select
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & CStr(accd) & ";"


            cmerd = mobj.GetPropertyValue("ConfigManagerErrorCode")
            ' Only 0 grades as fine. Codes outside 0 to 31 grade as 0.
            Select Case cmerd
                Case 0  '"This device is working properly."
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
                Case 12  '"This device cannot find enough free resources to use."
                    tmpcolr = 6
                Case 13  '"Windows cannot verify this device's resources."
                    tmpcolr = 6
                Case 14  '"Windows cannot work with this device because it needs to be restarted."
                    tmpcolr = 6
                Case 15
                    tmpcolr = 12
                Case 16  '"Windows cannot identify all of the resources that the device uses."
                    tmpcolr = 6
                Case 17
                    tmpcolr = 6
                Case 18  '"The drivers for this device need to be reinstalled."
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
                Case 24  '"This device is not present, is not working properly, or does not have all its drivers installed."
                    tmpcolr = 12
                Case 25  '"Windows is still setting up this device."
                    tmpcolr = 6
                Case 26  '"Windows is still setting up this device."
                    tmpcolr = 6
                Case 27
                    tmpcolr = 6
                Case 28
                    tmpcolr = 12
                Case 29  '"This device is disabled because the firmware did not give it the required resources."
                    tmpcolr = 12
                Case 30
                    tmpcolr = 12
                Case 31
                    tmpcolr = 12
            End Select
            diaConfigManagerErrorCode(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & CStr(cmerd) & ";"

            dscrpt = mobj.GetPropertyValue("ErrorDescription")
            ' In Visual Basic a Nothing string equals "", so a missing description is also written
            ' as "null". This keeps every record at seven fields.
            If (dscrpt = "") Then
                dscrpt = "null"
            End If
            tmnwmi = tmnwmi & dscrpt & ";"

            dscrpt = ""

            ' LastErrorCode is only written to the record and is not graded.
            lercd = mobj.GetPropertyValue("LastErrorCode")
            tmnwmi = tmnwmi & CStr(lercd) & ";"

            dscrpt = mobj.GetPropertyValue("Status")
            tmpstatus = dscrpt
            ' Compared in lower case, so "OK" and "Pred Fail" from WMI match these labels.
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
            If (dscrpt = "") Then
                dscrpt = "null"
            End If
            tmnwmi = tmnwmi & dscrpt & ";"

            dscrpt = ""

            stinf = mobj.GetPropertyValue("StatusInfo")
            ' Only 4 grades as a warning, and no StatusInfo code grades as a failure.
            Select Case stinf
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
            ' Clears the grade so an unmatched Availability code on the next object records 0
            ' rather than this object's StatusInfo grade.
            tmpcolr = 0
            tmnwmi = tmnwmi & CStr(stinf) & ";"

            dscrpt = ""

            namex = mobj.GetPropertyValue("Name")
            If (namex = "") Then
                namex = "null"
            End If
            ' Fields are joined by ";" in the order Availability, ConfigManagerErrorCode,
            ' ErrorDescription, LastErrorCode, Status, StatusInfo, Name, and each record ends with
            ' "|", e.g. "3;0;null;0;OK;3;Probe A|".
            tmnwmi = tmnwmi & namex & "|"

            namex = ""
            fno = fno + 1
            mobj.Dispose()
        Next
        colm.Dispose()
        query.Dispose()

        ' fno becomes the last index rather than the count: three probes give 2, and no probes
        ' give -1.
        fno = fno - 1
        ' The header number is followed by ";" and then the records, e.g. "VOLTP
        ' \0;3;0;null;0;OK;3;Probe A|" for one probe.
        sen_diag = "VOLTP \" & CStr(fno) & ";" & tmnwmi

    End Sub

    ''' <summary>
    ''' Runs the same steps as probe_volt over Win32_SMBIOSMemory, with the header "SMBIOS \". The
    ''' grades and record layout match, so both reports share one format.
    ''' </summary>
    Private Sub probe_smbios()


        ' Cleared because probe_volt writes the same fields.
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""

        sntem = 0

        Dim namex, dscrpt As String
        Dim accd, cmerd As Integer, lercd As Long, stinf As Integer


        Dim mgtm As New ManagementScope(wmprobe)
        ' Errors here and in query.Get are not covered by On Error Resume Next.
        mgtm.Connect()

        Dim query As New ManagementObjectSearcher(mgtm.Path.ToString(), "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name  From Win32_SMBIOSMemory")
        Dim colm As ManagementObjectCollection = query.Get()
        Dim mobj As ManagementObject
        For Each mobj In colm

            ' As in probe_volt, errors from here on resume at the next statement.
            On Error Resume Next
            accd = mobj.GetPropertyValue("Availability")
            Select Case accd
                Case 1  '"Other"
                    tmpcolr = 2
                Case 2  '"Unknown"
                    tmpcolr = 2
                Case 3  '"Running or full power"
                    tmpcolr = 2
                Case 4  '"Warning"
                    tmpcolr = 6
                Case 5  '"In Test"
                    tmpcolr = 2
                Case 6  '"Not Applicable"
                    tmpcolr = 2
                Case 7  '"Power Off"
                    tmpcolr = 12
                Case 8  '"Off Line"
                    tmpcolr = 6
                Case 9  '"Off Duty"
                    tmpcolr = 6
                Case 10 '"Degraded"
                    tmpcolr = 12
                Case 11 '"Not Installed"
                    tmpcolr = 12
                Case 12 '"Install Error"
                    tmpcolr = 12
                Case 13 '"Power Save - Unknown"
                    tmpcolr = 2
                Case 14  '"Power Save - Low Power Mode"
                    tmpcolr = 6
                Case 15  '"Power Save - Standby"
                    tmpcolr = 2
                Case 16  '"Power Cycle"
                    tmpcolr = 2
                Case 17  '"Power Save - Warning"
                    tmpcolr = 6
                Case 18  '"Paused"
                    tmpcolr = 2
                Case 19  '"Not Ready"
                    tmpcolr = 2
                Case 20 '"Not Configured"
                    tmpcolr = 6
                Case 21   '"Quiesced"
                    tmpcolr = 2
            End Select
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & CStr(accd) & ";"


            cmerd = mobj.GetPropertyValue("ConfigManagerErrorCode")
            Select Case cmerd
                Case 0  '"This device is working properly."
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
                Case 12  '"This device cannot find enough free resources to use."
                    tmpcolr = 6
                Case 13  '"Windows cannot verify this device's resources."
                    tmpcolr = 6
                Case 14  '"Windows cannot work with this device because it needs to be restarted."
                    tmpcolr = 6
                Case 15
                    tmpcolr = 12
                Case 16  '"Windows cannot identify all of the resources that the device uses."
                    tmpcolr = 6
                Case 17
                    tmpcolr = 6
                Case 18  '"The drivers for this device need to be reinstalled."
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
                Case 24  '"This device is not present, is not working properly, or does not have all its drivers installed."
                    tmpcolr = 12
                Case 25  '"Windows is still setting up this device."
                    tmpcolr = 6
                Case 26  '"Windows is still setting up this device."
                    tmpcolr = 6
                Case 27
                    tmpcolr = 6
                Case 28
                    tmpcolr = 12
                Case 29  '"This device is disabled because the firmware did not give it the required resources."
                    tmpcolr = 12
                Case 30
                    tmpcolr = 12
                Case 31
                    tmpcolr = 12
            End Select
            diaConfigManagerErrorCode(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & CStr(cmerd) & ";"

            dscrpt = mobj.GetPropertyValue("ErrorDescription")
            If (dscrpt = "") Then
                dscrpt = "null"
            End If
            tmnwmi = tmnwmi & dscrpt & ";"

            dscrpt = ""

            lercd = mobj.GetPropertyValue("LastErrorCode")
            tmnwmi = tmnwmi & CStr(lercd) & ";"

            dscrpt = mobj.GetPropertyValue("Status")
            tmpstatus = dscrpt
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
            If (dscrpt = "") Then
                dscrpt = "null"
            End If
            tmnwmi = tmnwmi & dscrpt & ";"

            dscrpt = ""

            stinf = mobj.GetPropertyValue("StatusInfo")
            Select Case stinf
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
            ' Same reset as in probe_volt, so an unmatched Availability code on the next record
            ' grades as 0.
            tmpcolr = 0
            tmnwmi = tmnwmi & CStr(stinf) & ";"

            dscrpt = ""

            namex = mobj.GetPropertyValue("Name")
            If (namex = "") Then
                namex = "null"
            End If
            tmnwmi = tmnwmi & namex & "|"

            namex = ""
            fno = fno + 1
            mobj.Dispose()
        Next
        colm.Dispose()
        query.Dispose()

        ' Last index, not count: one memory record gives 0, and none gives -1.
        fno = fno - 1
        sen_diag = "SMBIOS \" & CStr(fno) & ";" & tmnwmi

    End Sub

End Class
