' Collects hardware health for PCMCIA controllers and pointing devices through WMI and produces
' two outputs. The first is a per-device grade of 2, 6 or 12 in the form's diaAvailability,
' diaConfigManagerErrorCode, diastatus and diaStatusInfo arrays. The second is one delimited text
' line in sen_diag. Both methods run the same steps against a different WMI class and share the
' same form fields, so each call resets sen_diag, fno and tmnwmi and overwrites array slots from
' index 0 upward. A caller must read sen_diag and the arrays after one probe and before the next,
' and slots past the new device count keep values from an earlier probe.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Queries every Win32_PCMCIAController instance in the namespace held in wmprobe and grades
    ''' four status properties per device into the arrays. It also appends each device's raw values
    ''' as one record to tmnwmi, then wraps all records with a header into sen_diag.
    ''' </summary>
    Private Sub probe_pcmcia()
        Dim tmpAvailability As Integer
        Dim tmpConfig As Integer
        Dim tmpError As String
        Dim tmpLastErrorCode As Long
        Dim tmpStatusInfo As Integer
        Dim aNames As String
        ' Clearing these first keeps text and counts from a previous probe out of this result; fno
        ' also serves as the array index of the current device.
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        ' The connect runs before On Error Resume Next takes effect, so a bad namespace or a
        ' refused connection raises to the caller.
        Dim scope As New System.Management.ManagementScope(wmprobe)
        scope.Connect()
        ' The seven selected properties are read back below in a fixed order, and that order
        ' defines the field order of each record.
        Dim wmiQueryString As String = "Select " & "Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name From Win32_PCMCIAController"
        Dim searcher As New System.Management.ManagementObjectSearcher(scope.Path.ToString(),
            wmiQueryString)
        Dim results As System.Management.ManagementObjectCollection = searcher.Get()
        Dim result As System.Management.ManagementObject
        For Each result In results
            ' Once run, this stays in force for the rest of the method: a failing read or
            ' conversion is skipped and the loop goes on, leaving that variable unchanged instead
            ' of ending the probe.
            On Error Resume Next
            ' A null Availability converts to 0 in this Integer assignment, so it takes the
            ' unlisted path below.
            tmpAvailability = result.GetPropertyValue("Availability")
            ' Values not listed, such as 0 or anything above 21, store 0: tmpcolr is cleared
            ' after every store (Nothing before the first).
            Select Case tmpAvailability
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
            ' The grade is stored at the current device's slot; for the third device fno is 2.
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0
            ' Each property is appended raw and followed by ';', so a record reads
            ' Availability;ConfigManagerErrorCode;ErrorDescription;LastErrorCode;Status;StatusInfo;Name|.
            tmnwmi = tmnwmi & tmpAvailability & ";"

            tmpConfig = result.GetPropertyValue("ConfigManagerErrorCode")
            ' An unlisted code stores 0.
            Select Case tmpConfig
                ' Only code 0 grades as 2; every listed nonzero code grades as 6 or 12.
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
            tmnwmi = tmnwmi & tmpConfig & ";"
            tmpError = result.GetPropertyValue("ErrorDescription")
            ' In Visual Basic, comparing with "" is also true for Nothing, so an absent
            ' description is written as "null" and the record keeps all seven fields.
            If tmpError = "" Then
                tmpError = "null"
            End If
            tmnwmi = tmnwmi & tmpError & ";"

            ' Clearing this before the Status read means a failed read leaves "", which the record
            ' then gets as "null" rather than the description text.
            tmpError = ""
            tmpLastErrorCode = result.GetPropertyValue("LastErrorCode")
            tmnwmi = tmnwmi & tmpLastErrorCode & ";"
            tmpError = result.GetPropertyValue("Status")
            ' tmpstatus is a form field, so after the loop it still holds the last device's
            ' Status.
            tmpstatus = tmpError
            ' Lowercased so that "OK" and "Degraded" match. If Status is Nothing, ToLower throws
            ' and the Select is skipped, so diastatus gets 0.
            Select Case tmpstatus.ToLower()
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
            ' The record gets Status in its original case, not the lowercased form used for
            ' grading.
            If tmpError = "" Then
                tmpError = "null"
            End If
            tmnwmi = tmnwmi & tmpError & ";"

            tmpError = ""
            tmpStatusInfo = result.GetPropertyValue("StatusInfo")
            ' Only StatusInfo 1 to 5 are graded; 0, a null value or anything else stores 0 in
            ' diaStatusInfo.
            Select Case tmpStatusInfo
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
            tmpcolr = 0
            tmnwmi = tmnwmi & tmpStatusInfo & ";"
            aNames = ""

            aNames = result.GetPropertyValue("Name")
            ' An empty or null Name becomes "null", so the last field before the separator is
            ' never empty.
            If aNames = "" Then
                aNames = "null"
            End If

            ' '|' closes the record. A device with Availability 3, code 0, no description,
            ' LastErrorCode 0, Status OK, StatusInfo 3 and Name X gives 3;0;null;0;OK;3;X|.
            tmnwmi = tmnwmi & aNames & "|"
            aNames = ""
            ' Advancing only after all four array writes keeps one device's grades at the same
            ' index.
            fno = fno + 1
            result.Dispose()
        Next
        results.Dispose()
        searcher.Dispose()

        ' After the loop fno equals the device count, so subtracting 1 makes it the last index:
        ' two devices give 1, and none gives -1.
        fno = fno - 1
        ' The header is the literal PCMCIA \ followed by that last index. With the single device
        ' from the example above, sen_diag is PCMCIA \0;3;0;null;0;OK;3;X|.
        sen_diag = "PCMCIA \" & fno & ";" & tmnwmi
    End Sub


    ''' <summary>
    ''' Runs the same steps as probe_pcmcia against Win32_PointingDevice and writes the same shared
    ''' arrays and fields. Running it therefore replaces the PCMCIA result in sen_diag and in every
    ''' array slot it reaches.
    ''' </summary>
    Private Sub probe_pointing()
        Dim tmpAvailability As Integer
        Dim tmpConfig As Integer
        Dim tmpError As String
        Dim tmpLastErrorCode As Long
        Dim tmpStatusInfo As Integer
        Dim aNames As String
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        Dim scope As New System.Management.ManagementScope(wmprobe)
        scope.Connect()
        ' Only the WMI class differs from probe_pcmcia's query; each record keeps the same field
        ' order.
        Dim wmiQueryString As String = "Select " & "Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name From Win32_PointingDevice"
        Dim searcher As New System.Management.ManagementObjectSearcher(scope.Path.ToString(),
            wmiQueryString)
        Dim results As System.Management.ManagementObjectCollection = searcher.Get()
        Dim result As System.Management.ManagementObject
        For Each result In results
            ' From here to the end of the method, errors are skipped rather than raised, while the
            ' connect and query above still raise to the caller.
            On Error Resume Next
            tmpAvailability = result.GetPropertyValue("Availability")
            ' The grades match probe_pcmcia's table, so a null or unlisted Availability also
            ' stores 0.
            Select Case tmpAvailability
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
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & tmpAvailability & ";"

            tmpConfig = result.GetPropertyValue("ConfigManagerErrorCode")
            ' An unlisted code stores 0.
            Select Case tmpConfig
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
            tmnwmi = tmnwmi & tmpConfig & ";"
            tmpError = result.GetPropertyValue("ErrorDescription")
            ' Nothing also compares equal to "", so a missing description is written as "null".
            If tmpError = "" Then
                tmpError = "null"
            End If
            tmnwmi = tmnwmi & tmpError & ";"

            tmpError = ""
            tmpLastErrorCode = result.GetPropertyValue("LastErrorCode")
            tmnwmi = tmnwmi & tmpLastErrorCode & ";"
            tmpError = result.GetPropertyValue("Status")
            tmpstatus = tmpError
            ' If Status is Nothing, the Select is skipped and diastatus gets 0.
            Select Case tmpstatus.ToLower()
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
            ' An absent or unreadable Status is written as "null"; any other Status is written in
            ' its original case.
            If tmpError = "" Then
                tmpError = "null"
            End If
            tmnwmi = tmnwmi & tmpError & ";"

            tmpError = ""
            tmpStatusInfo = result.GetPropertyValue("StatusInfo")
            ' StatusInfo values outside 1 to 5 store 0.
            Select Case tmpStatusInfo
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
            tmnwmi = tmnwmi & tmpStatusInfo & ";"
            aNames = ""

            aNames = result.GetPropertyValue("Name")
            If aNames = "" Then
                aNames = "null"
            End If

            ' Each pointing-device record ends with '|' in the same seven-field layout as a PCMCIA
            ' record.
            tmnwmi = tmnwmi & aNames & "|"
            aNames = ""
            fno = fno + 1
            result.Dispose()
        Next
        results.Dispose()
        searcher.Dispose()

        ' fno ends as the last index, or -1 when no pointing device is returned.
        fno = fno - 1
        ' The header is POINTING \ plus the last index, then all records, so two devices give
        ' POINTING \1; followed by two records.
        sen_diag = "POINTING \" & fno & ";" & tmnwmi
    End Sub
End Class
