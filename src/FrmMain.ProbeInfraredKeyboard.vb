Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Sensors BIOS/OS Diagnostic Probe"
    ''' <summary>
    ''' Reads every Win32_InfraredDevice and stores a grade per device in the dia arrays. It also
    ''' builds the summary line in sen_diag.
    ''' </summary>
    Private Sub probe_infrared()
        ' Shared fields are cleared first, so each probe reports only its own devices.
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        Dim status, devname, errmsg As String
        Dim lasterrcode As Long
        Dim scope As System.Management.ManagementScope = New System.Management.ManagementScope(wmprobe)
        ' On Error Resume Next is not yet active here, so a failed connect or query raises to the
        ' caller.
        scope.Connect()

        Dim searcher As System.Management.ManagementObjectSearcher =
    New System.Management.ManagementObjectSearcher(scope.Path.ToString(), "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name  From Win32_InfraredDevice")

        Dim queryCollection As System.Management.ManagementObjectCollection = searcher.Get()

        Dim item As System.Management.ManagementObject

        Dim col1, colCM, colSI As Integer
        For Each item In queryCollection
            ' Once this runs, any failing statement in the rest of the procedure is skipped and
            ' the next line runs. A failed read then leaves earlier values in place.
            On Error Resume Next
            col1 = CInt(item.GetPropertyValue("Availability"))
            ' A code with no Case stores 0: tmpcolr is cleared after every store (Nothing before
            ' the first).
            Select Case col1
                Case 1 ' Other
                    tmpcolr = 2
                Case 2 ' Unknown
                    tmpcolr = 2
                Case 3 ' Running or Full Power
                    tmpcolr = 2
                Case 4 ' Warning
                    tmpcolr = 6
                Case 5 ' In Test
                    tmpcolr = 2
                Case 6 ' Not Applicable
                    tmpcolr = 2
                Case 7 ' Power Off
                    tmpcolr = 12
                Case 8 ' Off Line
                    tmpcolr = 6
                Case 9 ' Off Duty
                    tmpcolr = 6
                Case 10 ' Degraded
                    tmpcolr = 12
                Case 11 ' Not Installed
                    tmpcolr = 12
                Case 12 ' Install Error
                    tmpcolr = 12
                Case 13 ' Power Save  - Unknown
                    tmpcolr = 2
                Case 14 ' Power Save  - Low Power Mode
                    tmpcolr = 6
                Case 15 ' Power Save  - Standby
                    tmpcolr = 2
                Case 16 ' Power Cycle
                    tmpcolr = 2
                Case 17 ' Power Save Warning
                    tmpcolr = 6
                Case 18 ' Paused
                    tmpcolr = 2
                Case 19 ' Not Ready
                    tmpcolr = 2
                Case 20
                    tmpcolr = 6
                Case 21
                    tmpcolr = 2
            End Select
            ' Each array needs a slot for every device. A write past the end is skipped by On
            ' Error Resume Next, so that grade is lost.
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi + CStr(col1) + ";"

            colCM = CInt(item.GetPropertyValue("ConfigManagerErrorCode"))
            ' An unlisted code here stores 0.
            Select Case colCM
                Case 0 'Device is working properly. No Problem.
                    tmpcolr = 2
                Case 1 'Device is not configured correctly.
                    tmpcolr = 6
                Case 2 'Windows cannot load the driver for this device. (The driver may be corrupted or missing.)
                    tmpcolr = 6
                Case 3 'Driver for this device might be corrupted, or the system may be low on memory or other resources.
                    tmpcolr = 6
                Case 4 'Device is not working properly. One of its drivers or the registry might be corrupted.
                    tmpcolr = 6
                Case 5 'Driver for the device requires a resource that Windows cannot manage.
                    tmpcolr = 6
                Case 6 'Boot configuration for the device conflicts with other devices. 
                    tmpcolr = 6
                Case 7 'Cannot filter.
                    tmpcolr = 6
                Case 8 'Driver loader for the device is missing.
                    tmpcolr = 6
                Case 9 'Device is not working properly. The controlling firmware is incorrectly reporting the resources for the device.
                    tmpcolr = 6
                Case 10 'Device cannot start.
                    tmpcolr = 6
                Case 11 'Device failed.
                    tmpcolr = 12
                Case 12 'Device cannot find enough free resources to use. 
                    tmpcolr = 6
                Case 13 'Windows cannot verify the device's resources.
                    tmpcolr = 6
                Case 14 'Device cannot work properly until the computer is restarted.
                    tmpcolr = 6
                Case 15 'Device is not working properly due to a possible re-enumeration problem.
                    tmpcolr = 12
                Case 16 'Windows cannot identify all of the resources that the device uses.
                    tmpcolr = 6
                Case 17 'Device requests an unknown resource type.
                    tmpcolr = 6
                Case 18 'Device drivers must be reinstalled.
                    tmpcolr = 6
                Case 19 'Failure using the VxD loader.
                    tmpcolr = 12
                Case 20 'Registry might be corrupted.
                    tmpcolr = 12
                Case 21 'System failure. If changing the device driver is ineffective, 
                    tmpcolr = 12
                Case 22 'Device is disabled.
                    tmpcolr = 12
                Case 23 'System failure. 
                    tmpcolr = 12
                Case 24 'Device is not present, not working properly, or does not have all of its drivers installed.
                    tmpcolr = 12
                Case 25 'Windows is still setting up the device.
                    tmpcolr = 6
                Case 26 'Windows is still setting up the device.
                    tmpcolr = 6
                Case 27 'Device does not have valid log configuration.
                    tmpcolr = 6
                Case 28 'Device drivers are not installed.
                    tmpcolr = 12
                Case 29 'Device is disabled. The device firmware did not provide the required resources.
                    tmpcolr = 12
                Case 30 'Device is using an IRQ resource that another device is using.
                    tmpcolr = 12
                Case 31 'Device is not working properly. 
                    tmpcolr = 12

            End Select
            diaConfigManagerErrorCode(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi + CStr(colCM) + ";"

            errmsg = CStr(item.GetPropertyValue("ErrorDescription"))
            ' Empty or missing text becomes "null", so every field in the summary has a value.
            If errmsg = "" Then errmsg = "null"
            tmnwmi = tmnwmi + errmsg + ";"
            errmsg = ""

            lasterrcode = CLng(item.GetPropertyValue("LastErrorCode"))
            tmnwmi = tmnwmi + CStr(lasterrcode) + ";"

            status = CStr(item.GetPropertyValue("Status"))
            tmpstatus = status
            ' Status is compared in lower case, so "OK" and "ok" grade alike. A text not listed,
            ' or a null Status (ToLower fails), stores 0.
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
            ' This replacement comes after grading, so "null" never reaches the Select Case.
            If status = "" Then status = "null"
            tmnwmi = tmnwmi + status + ";"
            status = ""

            colSI = CInt(item.GetPropertyValue("StatusInfo"))
            ' An unlisted StatusInfo stores 0.
            Select Case colSI
                Case 1 ' Other
                    tmpcolr = 2
                Case 2 ' Unknown
                    tmpcolr = 2
                Case 3 ' Enabled
                    tmpcolr = 2
                Case 4 ' Disabled
                    tmpcolr = 6
                Case 5 ' Not Applicable
                    tmpcolr = 2
            End Select
            diaStatusInfo(fno) = tmpcolr
            tmpcolr = 0
            ' Clearing here means an unlisted Availability on the next device grades 0 instead of
            ' carrying this device's last grade.
            tmpcolr = 0
            tmnwmi = tmnwmi + CStr(colSI) + ";"

            devname = ""
            devname = CStr(item.GetPropertyValue("Name"))
            If devname = "" Then devname = "null"
            ' Each device record is seven fields separated by ";" and ended with "|". The order is
            ' Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status,
            ' StatusInfo, Name. An example is "3;0;null;0;OK;3;IR Port|".
            tmnwmi = tmnwmi + devname + "|"
            devname = ""

            fno = fno + 1
            item.Dispose()
        Next
        queryCollection.Dispose()
        searcher.Dispose()
        ' This turns the count into the last index. Two devices give 1, one device gives 0, and
        ' none give -1.
        fno = fno - 1
        ' The result is "INFRARED \" plus the last index, then ";", then the device records. For
        ' example: "INFRARED \0;3;0;null;0;OK;3;IR Port|".
        sen_diag = "INFRARED \" + CStr(fno) + ";" + tmnwmi
    End Sub

    ''' <summary>
    ''' Reads every Win32_Keyboard the same way as probe_infrared and writes into the same shared
    ''' arrays and fields. Running one probe after the other replaces the first probe's results.
    ''' </summary>
    Private Sub probe_keyboard()
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        Dim status, devname, errmsg As String
        Dim lasterrcode As Long
        Dim scope As System.Management.ManagementScope = New System.Management.ManagementScope(wmprobe)
        ' A failed connect or query raises to the caller, because error skipping starts inside the
        ' loop.
        scope.Connect()

        Dim searcher As System.Management.ManagementObjectSearcher =
    New System.Management.ManagementObjectSearcher(scope.Path.ToString(), "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name From Win32_Keyboard")

        Dim queryCollection As System.Management.ManagementObjectCollection = searcher.Get()

        Dim item As System.Management.ManagementObject

        Dim col1, colCM, colSI As Integer
        For Each item In queryCollection
            ' From here on, failing statements are skipped and execution continues with the next
            ' line.
            On Error Resume Next
            col1 = CInt(item.GetPropertyValue("Availability"))
            ' An unlisted code stores 0: tmpcolr is cleared after every store (Nothing before the
            ' first).
            Select Case col1
                Case 1 ' Other
                    tmpcolr = 2
                Case 2 ' Unknown
                    tmpcolr = 2
                Case 3 ' Running or Full Power
                    tmpcolr = 2
                Case 4 ' Warning
                    tmpcolr = 6
                Case 5 ' In Test
                    tmpcolr = 2
                Case 6 ' Not Applicable
                    tmpcolr = 2
                Case 7 ' Power Off
                    tmpcolr = 12
                Case 8 ' Off Line
                    tmpcolr = 6
                Case 9 ' Off Duty
                    tmpcolr = 6
                Case 10 ' Degraded
                    tmpcolr = 12
                Case 11 ' Not Installed
                    tmpcolr = 12
                Case 12 ' Install Error
                    tmpcolr = 12
                Case 13 ' Power Save  - Unknown
                    tmpcolr = 2
                Case 14 ' Power Save  - Low Power Mode
                    tmpcolr = 6
                Case 15 ' Power Save  - Standby
                    tmpcolr = 2
                Case 16 ' Power Cycle
                    tmpcolr = 2
                Case 17 ' Power Save Warning
                    tmpcolr = 6
                Case 18 ' Paused
                    tmpcolr = 2
                Case 19 ' Not Ready
                    tmpcolr = 2
                Case 20
                    tmpcolr = 6
                Case 21
                    tmpcolr = 2
            End Select
            ' A write past the end of the array is skipped, and that grade is lost.
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi + CStr(col1) + ";"

            colCM = CInt(item.GetPropertyValue("ConfigManagerErrorCode"))
            Select Case colCM
                Case 0 'Device is working properly. No Problem.
                    tmpcolr = 2
                Case 1 'Device is not configured correctly.
                    tmpcolr = 6
                Case 2 'Windows cannot load the driver for this device. (The driver may be corrupted or missing.)
                    tmpcolr = 6
                Case 3 'Driver for this device might be corrupted, or the system may be low on memory or other resources.
                    tmpcolr = 6
                Case 4 'Device is not working properly. One of its drivers or the registry might be corrupted.
                    tmpcolr = 6
                Case 5 'Driver for the device requires a resource that Windows cannot manage.
                    tmpcolr = 6
                Case 6 'Boot configuration for the device conflicts with other devices. 
                    tmpcolr = 6
                Case 7 'Cannot filter.
                    tmpcolr = 6
                Case 8 'Driver loader for the device is missing.
                    tmpcolr = 6
                Case 9 'Device is not working properly. The controlling firmware is incorrectly reporting the resources for the device.
                    tmpcolr = 6
                Case 10 'Device cannot start.
                    tmpcolr = 6
                Case 11 'Device failed.
                    tmpcolr = 12
                Case 12 'Device cannot find enough free resources to use. 
                    tmpcolr = 6
                Case 13 'Windows cannot verify the device's resources.
                    tmpcolr = 6
                Case 14 'Device cannot work properly until the computer is restarted.
                    tmpcolr = 6
                Case 15 'Device is not working properly due to a possible re-enumeration problem.
                    tmpcolr = 12
                Case 16 'Windows cannot identify all of the resources that the device uses.
                    tmpcolr = 6
                Case 17 'Device requests an unknown resource type.
                    tmpcolr = 6
                Case 18 'Device drivers must be reinstalled.
                    tmpcolr = 6
                Case 19 'Failure using the VxD loader.
                    tmpcolr = 12
                Case 20 'Registry might be corrupted.
                    tmpcolr = 12
                Case 21 'System failure. If changing the device driver is ineffective, 
                    tmpcolr = 12
                Case 22 'Device is disabled.
                    tmpcolr = 12
                Case 23 'System failure. 
                    tmpcolr = 12
                Case 24 'Device is not present, not working properly, or does not have all of its drivers installed.
                    tmpcolr = 12
                Case 25 'Windows is still setting up the device.
                    tmpcolr = 6
                Case 26 'Windows is still setting up the device.
                    tmpcolr = 6
                Case 27 'Device does not have valid log configuration.
                    tmpcolr = 6
                Case 28 'Device drivers are not installed.
                    tmpcolr = 12
                Case 29 'Device is disabled. The device firmware did not provide the required resources.
                    tmpcolr = 12
                Case 30 'Device is using an IRQ resource that another device is using.
                    tmpcolr = 12
                Case 31 'Device is not working properly. 
                    tmpcolr = 12

            End Select
            diaConfigManagerErrorCode(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi + CStr(colCM) + ";"
            errmsg = CStr(item.GetPropertyValue("ErrorDescription"))
            If errmsg = "" Then errmsg = "null"
            tmnwmi = tmnwmi + errmsg + ";"
            errmsg = ""

            lasterrcode = CLng(item.GetPropertyValue("LastErrorCode"))
            tmnwmi = tmnwmi + CStr(lasterrcode) + ";"

            status = CStr(item.GetPropertyValue("Status"))
            tmpstatus = status
            ' Status is compared in lower case. An unlisted text, or a null Status, stores 0.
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
            ' This replacement comes after grading, so "null" is never graded.
            If status = "" Then status = "null"
            tmnwmi = tmnwmi + status + ";"
            status = ""

            colSI = CInt(item.GetPropertyValue("StatusInfo"))
            Select Case colSI
                Case 1 ' Other
                    tmpcolr = 2
                Case 2 ' Unknown
                    tmpcolr = 2
                Case 3 ' Enabled
                    tmpcolr = 2
                Case 4 ' Disabled
                    tmpcolr = 6
                Case 5 ' Not Applicable
                    tmpcolr = 2
            End Select
            diaStatusInfo(fno) = tmpcolr
            tmpcolr = 0
            ' Clearing here keeps this device's grade from carrying over to an unlisted
            ' Availability on the next keyboard.
            tmpcolr = 0
            tmnwmi = tmnwmi + CStr(colSI) + ";"

            devname = ""
            devname = CStr(item.GetPropertyValue("Name"))
            If devname = "" Then devname = "null"
            ' A "|" ends each keyboard record, and its seven fields are in the same order as for
            ' infrared devices.
            tmnwmi = tmnwmi + devname + "|"
            devname = ""

            fno = fno + 1
            item.Dispose()
        Next
        queryCollection.Dispose()
        searcher.Dispose()
        ' This gives the last index, not the count. One keyboard gives "KEYBOARD \0;", and none
        ' give "KEYBOARD \-1;".
        fno = fno - 1
        sen_diag = "KEYBOARD \" + CStr(fno) + ";" + tmnwmi
    End Sub

#End Region

End Class
