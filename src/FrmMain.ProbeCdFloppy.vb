' Queries WMI for each CD-ROM drive and each floppy drive and turns the readings into two outputs:
' per-drive ratings in the diaAvailability, diaConfigManagerErrorCode, diastatus and diaStatusInfo
' arrays, and one text record in sen_diag. Both methods write the same form-level fields, so each
' call clears them first and replaces the previous result, whichever probe produced it. Each
' drive's raw values are appended to tmnwmi in query order. The counter fno indexes the arrays and
' also supplies the number written into the header.
Imports System.Management
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds sen_diag as "CD \" plus the last drive index, a semicolon, then one record per drive
    ''' laid out as
    ''' Availability;ConfigManagerErrorCode;ErrorDescription;LastErrorCode;Status;StatusInfo;Name|.
    ''' Along the way it rates four of the fields as 2, 6 or 12 into the dia arrays at the drive's
    ''' index.
    ''' </summary>
    Sub probe_cd()
        Dim tmpavail, tmpcfgerr, tmpstatinfo As Integer, tmplasterr As Long
        Dim tmpwmi As String
        Dim scope As ManagementScope
        ' Clears the shared fields so values from an earlier probe of either kind do not carry
        ' into this result.
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0

        scope = New ManagementScope(wmprobe)
        ' Connect runs before On Error Resume Next takes effect, so a namespace in wmprobe that
        ' cannot be reached raises an exception out of this method rather than being skipped.
        scope.Connect()

        ' The searcher is given the scope's path as a string rather than the scope object, so it
        ' builds its own scope for the same namespace.
        Dim searcher As New System.Management.ManagementObjectSearcher(scope.Path.ToString(),
        "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name  From Win32_CDROMDrive")


        Dim queryCollection As ManagementObjectCollection = searcher.Get()
        Dim m As ManagementObject
        For Each m In queryCollection
            ' From here on a failing line is skipped and execution continues with the next one. A
            ' property that cannot be read therefore leaves its variable holding whatever it held
            ' before. The setting stays in force for the rest of the method, including the lines
            ' after the loop.
            On Error Resume Next
            tmpavail = CInt(m.GetPropertyValue("Availability"))
            ' CInt of a null property gives 0, which no case matches, so a missing Availability is
            ' rated 0. Codes 7, 10, 11 and 12 rate 12; 4, 8, 9, 14, 17 and 20 rate 6; every other
            ' listed code rates 2.
            Select Case tmpavail
                Case 1 'Other
                    tmpcolr = 2
                Case 2 'Unknown
                    tmpcolr = 2
                Case 3 'Running or Full Power
                    tmpcolr = 2
                Case 4 'Warning
                    tmpcolr = 6
                Case 5 'In Test
                    tmpcolr = 2
                Case 6 'Not Applicable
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
            ' The rating goes in slot fno, the drive's position in the query result, which matches
            ' the position of its record in tmnwmi.
            diaAvailability(fno) = tmpcolr
            ' tmpcolr is a shared field, so it is reset after each store; a later Select that
            ' matches nothing then leaves 0 rather than the previous rating.
            tmpcolr = 0
            ' The record gets the raw code, not the rating.
            tmnwmi = tmnwmi + CStr(tmpavail) + ";"
            ' A null code reads as 0 and is rated good. A code outside 0 to 31 is stored as 0.
            tmpcfgerr = CInt(m.GetPropertyValue("ConfigManagerErrorCode"))
            ' 0 rates 2; codes 11, 15, 19 to 24 and 28 to 31 rate 12; all other codes from 1 to 31
            ' rate 6.
            Select Case tmpcfgerr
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
            tmnwmi = tmnwmi + CStr(tmpcfgerr) + ";"
            ' CStr of a null property gives an empty string, which is recorded as the word null so
            ' every record keeps all seven fields.
            tmpwmi = CStr(m.GetPropertyValue("ErrorDescription"))
            If tmpwmi = "" Then tmpwmi = "null"
            tmnwmi = tmnwmi + tmpwmi + ";"
            tmpwmi = ""
            ' LastErrorCode is read as Long and gets no rating; a null value is recorded as 0.
            tmplasterr = CLng(m.GetPropertyValue("LastErrorCode"))
            tmnwmi = tmnwmi + CStr(tmplasterr) + ";"
            tmpwmi = CStr(m.GetPropertyValue("Status"))
            ' tmpstatus holds the status as reported for the rating, while tmpwmi carries the same
            ' text on to the record.
            tmpstatus = tmpwmi
            ' Lowercasing makes the match ignore case. An empty or unlisted status is rated 0.
            Select Case tmpstatus.ToLower
                Case Is = "ok"
                    tmpcolr = 2
                Case Is = "error"
                    tmpcolr = 12
                Case Is = "degraded"
                    tmpcolr = 12
                Case Is = "unknown"
                    tmpcolr = 2
                Case Is = "pred fail"
                    tmpcolr = 12
                Case Is = "starting"
                    tmpcolr = 2
                Case Is = "stopping"
                    tmpcolr = 6
                Case Is = "service"
                    tmpcolr = 2
                Case Is = "stressed"
                    tmpcolr = 12
                Case Is = "nonrecover"
                    tmpcolr = 12
                Case Is = "no contact"
                    tmpcolr = 6
                Case Is = "lost comm"
                    tmpcolr = 6
            End Select
            diastatus(fno) = tmpcolr
            tmpcolr = 0
            ' The record keeps the status in its original case. An empty status becomes null only
            ' here, after its rating was already set to 0.
            If tmpwmi = "" Then tmpwmi = "null"
            tmnwmi = tmnwmi + tmpwmi + ";"
            tmpwmi = ""
            ' Only 4 rates 6; 1, 2, 3 and 5 rate 2. A null StatusInfo reads as 0 and is rated 0.
            tmpstatinfo = CInt(m.GetPropertyValue("StatusInfo"))
            Select Case tmpstatinfo
                Case 1 'Other
                    tmpcolr = 2
                Case 2 'Unknown
                    tmpcolr = 2
                Case 3 'Enabled
                    tmpcolr = 2
                Case 4 'Disabled
                    tmpcolr = 6
                Case 5 'Not Applicable
                    tmpcolr = 2
            End Select
            diaStatusInfo(fno) = tmpcolr
            tmpcolr = 0
            tmpcolr = 0
            tmnwmi = tmnwmi + CStr(tmpstatinfo) + ";"
            tmpwmi = ""
            ' Name closes the record with a pipe instead of a semicolon, and that pipe is what
            ' separates one drive's record from the next.
            tmpwmi = CStr(m.GetPropertyValue("Name"))
            If tmpwmi = "" Then tmpwmi = "null"
            tmnwmi = tmnwmi + tmpwmi + "|"
            tmpwmi = ""
            ' fno counts the drives read so far and gives the next drive its slot.
            fno = fno + 1
            ' Each drive object is released as soon as its fields are read; the collection and
            ' searcher are released after the loop.
            m.Dispose()
        Next
        queryCollection.Dispose()
        searcher.Dispose()
        ' After the loop fno holds the drive count, and subtracting one turns it into the index of
        ' the last drive. Two drives give 1, and no drives give -1.
        fno = fno - 1
        ' Example: one drive reporting Availability 3, code 0, no description, null LastErrorCode,
        ' Status OK, null StatusInfo and Name D: yields "CD \0;3;0;null;0;OK;0;D:|", with ratings
        ' 2, 2, 2 and 0 in slot 0.
        sen_diag = "CD" + " \" + CStr(fno) + ";" + tmnwmi
    End Sub




    ''' <summary>
    ''' Follows the same flow as probe_cd but runs against Win32_FloppyDrive, with the same rating
    ''' tables, record layout and shared fields. Its result therefore replaces any CD result in
    ''' sen_diag and in the dia arrays.
    ''' </summary>
    Sub probe_confloppy()
        Dim tmpavail, tmpcfgerr, tmpstatinfo As Integer, tmplasterr As Long
        Dim tmpwmi As String
        Dim scope As ManagementScope
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0

        ' As in probe_cd, a failure to connect here propagates, because error skipping only starts
        ' inside the loop.
        scope = New ManagementScope(wmprobe)
        scope.Connect()

        ' Only the WMI class differs from the CD query; the seven selected properties are the
        ' same.
        Dim searcher As New System.Management.ManagementObjectSearcher(scope.Path.ToString(),
        "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name  From Win32_FloppyDrive")
        Dim queryCollection As ManagementObjectCollection = searcher.Get()
        Dim m As ManagementObject
        For Each m In queryCollection
            ' As in probe_cd, failing lines are skipped, null numbers read as 0, and unmatched
            ' codes are rated 0.
            On Error Resume Next
            tmpavail = CInt(m.GetPropertyValue("Availability"))
            Select Case tmpavail
                Case 1 'Other
                    tmpcolr = 2
                Case 2 'Unknown
                    tmpcolr = 2
                Case 3 'Running or Full Power
                    tmpcolr = 2
                Case 4 'Warning
                    tmpcolr = 6
                Case 5 'In Test
                    tmpcolr = 2
                Case 6 'Not Applicable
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
            tmnwmi = tmnwmi + CStr(tmpavail) + ";"
            tmpcfgerr = CInt(m.GetPropertyValue("ConfigManagerErrorCode"))
            ' This table is identical to the one in probe_cd. A change to one should be made in
            ' the other too, or CD and floppy ratings stop being comparable.
            Select Case tmpcfgerr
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
            tmnwmi = tmnwmi + CStr(tmpcfgerr) + ";"
            tmpwmi = CStr(m.GetPropertyValue("ErrorDescription"))
            If tmpwmi = "" Then tmpwmi = "null"
            tmnwmi = tmnwmi + tmpwmi + ";"
            tmpwmi = ""
            tmplasterr = CLng(m.GetPropertyValue("LastErrorCode"))
            tmnwmi = tmnwmi + CStr(tmplasterr) + ";"
            tmpwmi = CStr(m.GetPropertyValue("Status"))
            tmpstatus = tmpwmi
            ' ok, unknown, starting and service rate 2; stopping, no contact and lost comm rate 6;
            ' error, degraded, pred fail, stressed and nonrecover rate 12.
            Select Case tmpstatus.ToLower
                Case Is = "ok"
                    tmpcolr = 2
                Case Is = "error"
                    tmpcolr = 12
                Case Is = "degraded"
                    tmpcolr = 12
                Case Is = "unknown"
                    tmpcolr = 2
                Case Is = "pred fail"
                    tmpcolr = 12
                Case Is = "starting"
                    tmpcolr = 2
                Case Is = "stopping"
                    tmpcolr = 6
                Case Is = "service"
                    tmpcolr = 2
                Case Is = "stressed"
                    tmpcolr = 12
                Case Is = "nonrecover"
                    tmpcolr = 12
                Case Is = "no contact"
                    tmpcolr = 6
                Case Is = "lost comm"
                    tmpcolr = 6
            End Select
            diastatus(fno) = tmpcolr
            tmpcolr = 0
            If tmpwmi = "" Then tmpwmi = "null"
            tmnwmi = tmnwmi + tmpwmi + ";"
            tmpwmi = ""
            tmpstatinfo = CInt(m.GetPropertyValue("StatusInfo"))
            Select Case tmpstatinfo
                Case 1 'Other
                    tmpcolr = 2
                Case 2 'Unknown
                    tmpcolr = 2
                Case 3 'Enabled
                    tmpcolr = 2
                Case 4 'Disabled
                    tmpcolr = 6
                Case 5 'Not Applicable
                    tmpcolr = 2
            End Select
            diaStatusInfo(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi + CStr(tmpstatinfo) + ";"
            tmpwmi = ""
            tmpwmi = CStr(m.GetPropertyValue("Name"))
            If tmpwmi = "" Then tmpwmi = "null"
            tmnwmi = tmnwmi + tmpwmi + "|"
            tmpwmi = ""
            fno = fno + 1
            m.Dispose()
        Next
        queryCollection.Dispose()
        searcher.Dispose()
        ' Same adjustment as in probe_cd: fno becomes the last index, or -1 when no floppy drive
        ' is reported.
        fno = fno - 1
        ' The header uses the word CONFLOPPY with the same backslash, index and semicolon as the
        ' CD probe. The header therefore ends at the first semicolon, and the pipe-terminated
        ' drive records follow it.
        sen_diag = "CONFLOPPY" + " \" + CStr(fno) + ";" + tmnwmi
    End Sub


End Class
