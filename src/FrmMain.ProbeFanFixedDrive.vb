' Polls WMI at the scope path held in wmprobe for fan and physical-disk health and turns each
' device into a graded diagnostic record. Both procedures connect a ManagementScope and run one
' query. For each returned object they grade Availability, ConfigManagerErrorCode, Status and
' StatusInfo as 2, 6 or 12 into the arrays diaAvailability, diaConfigManagerErrorCode, diastatus
' and diaStatusInfo at index fno. The raw values are also joined into text, with fields split by
' semicolons and each record ended by a bar. The result lands in the form field sen_diag as a tag,
' the highest index used and the records, and each call resets the shared fields fno, tmnwmi and
' sen_diag first.
Option Strict Off
Option Explicit On
Imports System.Management

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds sen_diag from every Win32_Fan instance, overwriting whatever the previous probe left
    ''' in sen_diag, fno and tmnwmi.
    ''' </summary>
    Private Sub probe_fan()
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        Dim lasterr_wmi As Int64
        Dim af_wmi As Int32
        Dim ecf_wmi As Int32
        Dim ste_wmi As Int32
        Dim txt_wmi As String
        ' Connect and Get run before On Error Resume Next is reached, so a failed connection or
        ' query raises to the caller and sen_diag stays empty.
        Dim sscope As New System.Management.ManagementScope(wmprobe)
        sscope.Connect()
        ' Only the seven properties read below are requested, and the searcher is given the
        ' connected scope's path as a string.
        Dim qry As New ManagementObjectSearcher(sscope.Path.ToString, "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name  From Win32_Fan")
        Dim qMoc As ManagementObjectCollection = qry.Get()
        Dim qMo As ManagementObject
        For Each qMo In qMoc
            ' Once executed, this handler stays active for the rest of the procedure, so a read or
            ' conversion that fails skips just that statement and the variable keeps the value it
            ' last held, possibly from the previous device.
            On Error Resume Next
            ' Option Strict Off lets the returned Object convert to Int32 implicitly, and a WMI
            ' null converts to 0, which matches no Case below.
            af_wmi = qMo.GetPropertyValue("Availability")
            ' A code outside 1 to 21 matches no Case and leaves tmpcolr unchanged, which is 0 once
            ' a previous reset has run.
            Select Case af_wmi
                Case 1                                     'Other
                    tmpcolr = 2
                Case 2                                     'Unknown
                    tmpcolr = 2
                Case 3                                     'Running/Full Power
                    tmpcolr = 2
                Case 4                                     'Warning
                    tmpcolr = 6
                Case 5                                     'In Test
                    tmpcolr = 2
                Case 6                                     'Not Applicable
                    tmpcolr = 2
                Case 7                                     'Power Off
                    tmpcolr = 12
                Case 8                                     'Off Line
                    tmpcolr = 6
                Case 9                                     'Off Duty
                    tmpcolr = 6
                Case 10                                    'Degraded
                    tmpcolr = 12
                Case 11
                    tmpcolr = 12
                Case 12                                    'Install Error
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
            ' The grade goes into this device's own slot, so the arrays must already reach index
            ' fno, or the store fails and is skipped by the error handler.
            diaAvailability(fno) = tmpcolr
            ' Resetting to 0 makes the next Select store 0 for an unmatched value instead of
            ' carrying this grade over.
            tmpcolr = 0
            ' The record keeps the raw WMI code, not the grade.
            tmnwmi = tmnwmi & af_wmi & ";"
            ecf_wmi = qMo.GetPropertyValue("ConfigManagerErrorCode")
            ' Code 0 grades 2, codes 11, 15, 19 to 24 and 28 to 31 grade 12, and every other code
            ' up to 31 grades 6.
            Select Case ecf_wmi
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
            tmnwmi = tmnwmi & ecf_wmi & ";"
            txt_wmi = qMo.GetPropertyValue("ErrorDescription")
            ' In VB a Nothing string compares equal to an empty one, so a missing or blank
            ' description is written as the word null, keeping the field count fixed.
            If txt_wmi = "" Then txt_wmi = "null"
            tmnwmi = tmnwmi + txt_wmi + ";"
            txt_wmi = ""
            ' LastErrorCode is written without a null placeholder, and a null converts to 0.
            lasterr_wmi = qMo.GetPropertyValue("LastErrorCode")
            tmnwmi = tmnwmi & lasterr_wmi & ";"
            txt_wmi = qMo.GetPropertyValue("Status")
            ' The text is copied to the form field tmpstatus and matched in lower case, so OK and
            ' ok grade alike, while the record keeps the original casing.
            tmpstatus = txt_wmi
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
            ' Status is written after grading, with the same null placeholder as ErrorDescription.
            If txt_wmi = "" Then txt_wmi = "null"
            tmnwmi = tmnwmi + txt_wmi + ";"
            txt_wmi = ""
            ste_wmi = qMo.GetPropertyValue("StatusInfo")
            ' StatusInfo 4 grades 6, and 1 to 3 and 5 grade 2.
            Select Case ste_wmi
                Case 1                                     'Other
                    tmpcolr = 2
                Case 2                                     'Unknown
                    tmpcolr = 2
                Case 3                                     'Enabled
                    tmpcolr = 2
                Case 4                                     'Disabled
                    tmpcolr = 6
                Case 5                                     'Not Applicable
                    tmpcolr = 2
            End Select
            diaStatusInfo(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & ste_wmi & ";"
            txt_wmi = ""
            txt_wmi = qMo.GetPropertyValue("Name")             'Device Name
            If txt_wmi = "" Then txt_wmi = "null"
            ' The bar closes the record. For example, Availability 3, code 0, no description,
            ' LastErrorCode 0, Status OK, StatusInfo 3 and Name Fan1 give 3;0;null;0;OK;3;Fan1|.
            tmnwmi = tmnwmi + txt_wmi + "|"
            txt_wmi = ""
            ' fno counts the devices read, and tmnwmi keeps growing across the loop with one
            ' record per fan.
            fno = fno + 1
            ' Each object is disposed as soon as its record is done, and the collection and
            ' searcher follow after the loop.
            qMo.Dispose()
        Next
        qMoc.Dispose()
        qry.Dispose()
        ' Turns the count into the highest index used. Two fans give FAN \1; followed by both
        ' records, and no fans give FAN \-1; with nothing after.
        fno = fno - 1
        sen_diag = "FAN \" & fno & ";" & tmnwmi
    End Sub

    ''' <summary>
    ''' Runs the same pass as probe_fan over Win32_DiskDrive, but only drives whose InterfaceType is
    ''' IDE, SCSI or SATA are counted and listed, under the FIXEDDRIVE tag.
    ''' </summary>
    Private Sub probe_fixeddrive()
        ' fdlist gathers the kept records. It starts as Nothing, which string concatenation treats
        ' as empty.
        Dim fdlist As String
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        Dim lasterr_wmi As Int64
        Dim af_wmi As Int32
        Dim ecf_wmi As Int32
        Dim ste_wmi As Int32
        Dim txt_wmi As String
        Dim sscope As New System.Management.ManagementScope(wmprobe)
        sscope.Connect()
        ' InterfaceType is requested in addition to the fan fields and serves only the filter
        ' below, not the record.
        Dim qry As New ManagementObjectSearcher(sscope.Path.ToString, "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, InterfaceType, Name  From Win32_DiskDrive")
        Dim qMoc As ManagementObjectCollection = qry.Get()
        Dim qMo As ManagementObject
        For Each qMo In qMoc
            ' As in probe_fan, failures from here on skip single statements rather than end the
            ' probe.
            On Error Resume Next
            af_wmi = qMo.GetPropertyValue("Availability")
            ' The Availability grading matches probe_fan, so FAN and FIXEDDRIVE grades read the
            ' same way.
            Select Case af_wmi
                Case 1                                     'Other
                    tmpcolr = 2
                Case 2                                     'Unknown
                    tmpcolr = 2
                Case 3                                     'Running/Full Power
                    tmpcolr = 2
                Case 4                                     'Warning
                    tmpcolr = 6
                Case 5                                     'In Test
                    tmpcolr = 2
                Case 6                                     'Not Applicable
                    tmpcolr = 2
                Case 7                                     'Power Off
                    tmpcolr = 12
                Case 8                                     'Off Line
                    tmpcolr = 6
                Case 9                                     'Off Duty
                    tmpcolr = 6
                Case 10                                    'Degraded
                    tmpcolr = 12
                Case 11
                    tmpcolr = 12
                Case 12                                    'Install Error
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
            ' Grades are stored at slot fno before the interface filter runs, so a drive that is
            ' later dropped leaves its grades in the next free slot until another drive overwrites
            ' them.
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & af_wmi & ";"
            ecf_wmi = qMo.GetPropertyValue("ConfigManagerErrorCode")
            ' The ConfigManagerErrorCode grading is the same as for fans: 0 grades 2, and the
            ' higher codes grade 6 or 12.
            Select Case ecf_wmi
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
            tmnwmi = tmnwmi & ecf_wmi & ";"
            txt_wmi = qMo.GetPropertyValue("ErrorDescription")
            ' A missing description becomes null here too, so every drive record has the same
            ' field count as a fan record.
            If txt_wmi = "" Then txt_wmi = "null"
            tmnwmi = tmnwmi + txt_wmi + ";"
            txt_wmi = ""
            lasterr_wmi = qMo.GetPropertyValue("LastErrorCode")
            tmnwmi = tmnwmi & lasterr_wmi & ";"
            txt_wmi = qMo.GetPropertyValue("Status")
            tmpstatus = txt_wmi
            ' The Status text is matched in lower case, as for fans, and the record keeps the
            ' original text.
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
            If txt_wmi = "" Then txt_wmi = "null"
            tmnwmi = tmnwmi + txt_wmi + ";"
            txt_wmi = ""
            ste_wmi = qMo.GetPropertyValue("StatusInfo")
            ' StatusInfo grading is the same as for fans, with only Disabled (4) grading 6.
            Select Case ste_wmi
                Case 1                                     'Other
                    tmpcolr = 2
                Case 2                                     'Unknown
                    tmpcolr = 2
                Case 3                                     'Enabled
                    tmpcolr = 2
                Case 4                                     'Disabled
                    tmpcolr = 6
                Case 5                                     'Not Applicable
                    tmpcolr = 2
            End Select
            diaStatusInfo(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & ste_wmi & ";"
            txt_wmi = ""
            txt_wmi = qMo.GetPropertyValue("Name")             'Device Name
            If txt_wmi = "" Then txt_wmi = "null"
            ' The record is built whole before the filter decides whether to keep it.
            tmnwmi = tmnwmi + txt_wmi + "|"
            ' Upper-casing and trimming let values such as sata or padded SATA match. A missing
            ' value matches none of the three and drops the drive.
            wmi_iftype = CStr(qMo.GetPropertyValue("InterfaceType"))
            wmi_iftype = UCase(wmi_iftype)
            wmi_iftype = Trim(wmi_iftype)
            ' Only these three interface types count as fixed drives. For example, a USB disk is
            ' read and graded but left out of fdlist and fno.
            If wmi_iftype = "IDE" Or wmi_iftype = "SCSI" Or wmi_iftype = "SATA" Then
                fdlist = fdlist + tmnwmi
                fno = fno + 1
                ' tmnwmi is cleared on both branches, so each pass holds one drive's record,
                ' unlike probe_fan where it accumulates.
                tmnwmi = ""
            Else
                tmnwmi = ""
            End If
            qMo.Dispose()
        Next
        qMoc.Dispose()
        qry.Dispose()
        ' This gives the highest kept index. Three disks with one on USB give FIXEDDRIVE \1;
        ' followed by the two kept records.
        fno = fno - 1
        sen_diag = "FIXEDDRIVE \" & fno & ";" & fdlist
    End Sub

End Class
