Imports System.Management
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
    Private Sub probe_heatpipe()
        Dim itmp As Integer
        Dim jtmp As Long
        Dim ktmp As Integer
        Dim ltmp As Integer
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        Dim oms As New System.Management.ManagementScope(wmprobe)
        ' Connect runs before On Error Resume Next takes effect, so a failure here goes to the
        ' caller and leaves sen_diag empty.
        oms.Connect()

        Dim strDisplay As String
        Dim osearcher = New System.Management.ManagementObjectSearcher(oms.Path.ToString, "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name  From Win32_HeatPipe")
        Dim Data As ManagementObjectCollection = osearcher.Get
        For Each moItem As ManagementObject In Data
            ' Any failing step from here on, such as a null property or an index past the end of
            ' an array, is skipped rather than raised. Execution then continues with the next
            ' statement for the same device.
            On Error Resume Next

            ' A null value converts to 0, which matches no case below, so 0 is stored.
            itmp = moItem.GetPropertyValue("Availability")
            Select Case itmp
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
                Case 7 'Power Off
                    tmpcolr = 12
                Case 8 'Off Line
                    tmpcolr = 6
                Case 9 'Off Duty
                    tmpcolr = 6
                Case 10 'Degraded
                    tmpcolr = 12
                Case 11 'Not Installed
                    tmpcolr = 12
                Case 12 'Install Error
                    tmpcolr = 12
                Case 13 'Power Save - Unknown
                    tmpcolr = 2
                Case 14 'Power Save - Low Power Mode
                    tmpcolr = 6
                Case 15 'Power Save - Standby
                    tmpcolr = 2
                Case 16 'Power Cycle
                    tmpcolr = 2
                Case 17 'Power Save - Warning
                    tmpcolr = 6
                Case 18 'Paused
                    tmpcolr = 2
                Case 19 'Not Ready
                    tmpcolr = 2
                Case 20 'Not Configured
                    tmpcolr = 6
                Case 21 'Quiesced
                    tmpcolr = 2
            End Select
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & itmp & ";"
            ltmp = moItem.GetPropertyValue("ConfigManagerErrorCode")
            ' Codes 11, 15, 19 to 24 and 28 to 31 rate as failure, 0 rates as good, and the rest
            ' rate as warning. A code above 31 is stored as 0.
            Select Case ltmp
                Case 0 'This device is working properly.
                    tmpcolr = 2
                Case 1 'This device is not configured correctly.
                    tmpcolr = 6
                Case 2 'Windows cannot load the driver for this device.
                    tmpcolr = 6
                Case 3 'The driver for this device might be corrupted, or your system may be running low on memory or other resources.
                    tmpcolr = 6
                Case 4 'This device is not working properly. One of its drivers or your registry might be corrupted.
                    tmpcolr = 6
                Case 5 'The driver for this device needs a resource that Windows cannot manage.
                    tmpcolr = 6
                Case 6 'The boot configuration for this device conflicts with other devices.
                    tmpcolr = 6
                Case 7 'Cannot filter.
                    tmpcolr = 6
                Case 8 'The driver loader for the device is missing.
                    tmpcolr = 6
                Case 9 'This device is not working properly because the controlling firmware is reporting the resources for the device incorrectly.
                    tmpcolr = 6
                Case 10 'This device cannot start.
                    tmpcolr = 6
                Case 11 'This device failed.
                    tmpcolr = 12
                Case 12 'This device cannot find enough free resources that it can use.
                    tmpcolr = 6
                Case 13 'Windows cannot verify this device's resources.
                    tmpcolr = 6
                Case 14 'This device cannot work properly until you restart your computer.
                    tmpcolr = 6
                Case 15 'This device is not working properly because there is probably a re-enumeration problem.
                    tmpcolr = 12
                Case 16 'Windows cannot identify all the resources this device uses.
                    tmpcolr = 6
                Case 17 'This device is asking for an unknown resource type.
                    tmpcolr = 6
                Case 18 'Reinstall the drivers for this device.
                    tmpcolr = 6
                Case 19 'Failure using the VxD loader.
                    tmpcolr = 12
                Case 20 'Your registry might be corrupted.
                    tmpcolr = 12
                Case 21 'System failure. If changing the device driver is ineffective, see the hardware documentation. Windows is removing the device.
                    tmpcolr = 12
                Case 22 'This device is disabled.
                    tmpcolr = 12
                Case 23 'System failure. If changing the device driver is ineffective, see the hardware documentation.
                    tmpcolr = 12
                Case 24 'This device is not present, is not working properly, or does not have all its drivers installed.
                    tmpcolr = 12
                Case 25 'Windows is still setting up this device.
                    tmpcolr = 6
                Case 26 'Windows is still setting up this device.
                    tmpcolr = 6
                Case 27 'This device does not have valid log configuration.
                    tmpcolr = 6
                Case 28 'The drivers for this device are not installed.
                    tmpcolr = 12
                Case 29 'This device is disabled because the firmware of the device did not give it the required resources.
                    tmpcolr = 12
                Case 30 'This device is using an Interrupt Request (IRQ) resource that another device is using.
                    tmpcolr = 12
                Case 31 'This device is not working properly because Windows cannot load the drivers required for this device.
                    tmpcolr = 12
            End Select
            diaConfigManagerErrorCode(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & ltmp & ";"
            strDisplay = moItem.GetPropertyValue("ErrorDescription")
            ' A null string compares equal to "", so both become "null" and the field is never
            ' left empty.
            If strDisplay = "" Then strDisplay = "null"
            tmnwmi = tmnwmi & strDisplay & ";"
            strDisplay = ""
            jtmp = moItem.GetPropertyValue("LastErrorCode")
            ' LastErrorCode gets no "null" substitute, so an absent value is written as 0.
            tmnwmi = tmnwmi & jtmp & ";"
            strDisplay = moItem.GetPropertyValue("Status")
            ' If Status is null, ToLower fails and the error is skipped, so diastatus receives 0.
            tmpstatus = strDisplay
            ' Status is lowercased so that the case of the returned text does not affect the
            ' match.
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
            If strDisplay = "" Then strDisplay = "null"
            tmnwmi = tmnwmi & strDisplay & ";"
            strDisplay = ""
            ktmp = moItem.GetPropertyValue("StatusInfo")
            ' Only DISABLED rates as a warning, and no StatusInfo value rates as failure.
            Select Case ktmp
                Case 1 'OTHER
                    tmpcolr = 2
                Case 2 'UNKNOWN 
                    tmpcolr = 2
                Case 3 'ENABLED
                    tmpcolr = 2
                Case 4 'DISABLED
                    tmpcolr = 6
                Case 5 'NOT_APPLICABLE
                    tmpcolr = 2
            End Select
            diaStatusInfo(fno) = tmpcolr
            tmpcolr = 0
            ' Clearing the rating here means an Availability outside 1 to 21 on the next device
            ' stores 0.
            tmpcolr = 0
            tmnwmi = tmnwmi & ktmp & ";"
            strDisplay = ""
            strDisplay = moItem.GetPropertyValue("Name")
            If strDisplay = "" Then strDisplay = "null"
            tmnwmi = tmnwmi & strDisplay & "|"
            strDisplay = ""
            ' fno counts only devices whose loop body ran to the end; a skipped error still
            ' reaches this line.
            fno = fno + 1
            moItem.Dispose()
        Next
        Data.Dispose()
        osearcher.Dispose()
        ' This turns the device count into the last index, so the header holds count minus one.
        ' Two devices give "HEATPIPE \1;", and none gives "HEATPIPE \-1;".
        fno = fno - 1
        ' Each device adds
        ' "Availability;ConfigManagerErrorCode;ErrorDescription;LastErrorCode;Status;StatusInfo;Name|"
        ' after the header, for example "3;0;null;0;OK;3;Pipe0|".
        sen_diag = "HEATPIPE \" & fno & ";" & tmnwmi

    End Sub
    Private Sub probe_ideconn()
        Dim itmp As Integer
        Dim jtmp As Long
        Dim ktmp As Integer
        Dim ltmp As Integer
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        Dim oms As New System.Management.ManagementScope(wmprobe)
        ' As in the heat pipe probe, a failed connection goes to the caller with sen_diag left
        ' empty.
        oms.Connect()

        Dim strDisplay As String
        Dim osearcher = New System.Management.ManagementObjectSearcher(oms.Path.ToString, "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name  From Win32_IDEController")
        Dim Data As ManagementObjectCollection = osearcher.Get
        For Each moItem As ManagementObject In Data
            ' Errors inside the loop are skipped, and the loop continues with the next statement
            ' for the same device.
            On Error Resume Next

            itmp = moItem.GetPropertyValue("Availability")
            ' The ratings match the heat pipe probe, so the two report lines can be compared field
            ' by field.
            Select Case itmp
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
                Case 7 'Power Off
                    tmpcolr = 12
                Case 8 'Off Line
                    tmpcolr = 6
                Case 9 'Off Duty
                    tmpcolr = 6
                Case 10 'Degraded
                    tmpcolr = 12
                Case 11 'Not Installed
                    tmpcolr = 12
                Case 12 'Install Error
                    tmpcolr = 12
                Case 13 'Power Save - Unknown
                    tmpcolr = 2
                Case 14 'Power Save - Low Power Mode
                    tmpcolr = 6
                Case 15 'Power Save - Standby
                    tmpcolr = 2
                Case 16 'Power Cycle
                    tmpcolr = 2
                Case 17 'Power Save - Warning
                    tmpcolr = 6
                Case 18 'Paused
                    tmpcolr = 2
                Case 19 'Not Ready
                    tmpcolr = 2
                Case 20 'Not Configured
                    tmpcolr = 6
                Case 21 'Quiesced
                    tmpcolr = 2
            End Select
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & itmp & ";"
            ltmp = moItem.GetPropertyValue("ConfigManagerErrorCode")
            ' Codes 11, 15, 19 to 24 and 28 to 31 rate as failure, 0 rates as good, and the rest
            ' rate as warning. An unmatched code is stored as 0.
            Select Case ltmp
                Case 0 'This device is working properly.
                    tmpcolr = 2
                Case 1 'This device is not configured correctly.
                    tmpcolr = 6
                Case 2 'Windows cannot load the driver for this device.
                    tmpcolr = 6
                Case 3 'The driver for this device might be corrupted, or your system may be running low on memory or other resources.
                    tmpcolr = 6
                Case 4 'This device is not working properly. One of its drivers or your registry might be corrupted.
                    tmpcolr = 6
                Case 5 'The driver for this device needs a resource that Windows cannot manage.
                    tmpcolr = 6
                Case 6 'The boot configuration for this device conflicts with other devices.
                    tmpcolr = 6
                Case 7 'Cannot filter.
                    tmpcolr = 6
                Case 8 'The driver loader for the device is missing.
                    tmpcolr = 6
                Case 9 'This device is not working properly because the controlling firmware is reporting the resources for the device incorrectly.
                    tmpcolr = 6
                Case 10 'This device cannot start.
                    tmpcolr = 6
                Case 11 'This device failed.
                    tmpcolr = 12
                Case 12 'This device cannot find enough free resources that it can use.
                    tmpcolr = 6
                Case 13 'Windows cannot verify this device's resources.
                    tmpcolr = 6
                Case 14 'This device cannot work properly until you restart your computer.
                    tmpcolr = 6
                Case 15 'This device is not working properly because there is probably a re-enumeration problem.
                    tmpcolr = 12
                Case 16 'Windows cannot identify all the resources this device uses.
                    tmpcolr = 6
                Case 17 'This device is asking for an unknown resource type.
                    tmpcolr = 6
                Case 18 'Reinstall the drivers for this device.
                    tmpcolr = 6
                Case 19 'Failure using the VxD loader.
                    tmpcolr = 12
                Case 20 'Your registry might be corrupted.
                    tmpcolr = 12
                Case 21 'System failure. If changing the device driver is ineffective, see the hardware documentation. Windows is removing the device.
                    tmpcolr = 12
                Case 22 'This device is disabled.
                    tmpcolr = 12
                Case 23 'System failure. If changing the device driver is ineffective, see the hardware documentation.
                    tmpcolr = 12
                Case 24 'This device is not present, is not working properly, or does not have all its drivers installed.
                    tmpcolr = 12
                Case 25 'Windows is still setting up this device.
                    tmpcolr = 6
                Case 26 'Windows is still setting up this device.
                    tmpcolr = 6
                Case 27 'This device does not have valid log configuration.
                    tmpcolr = 6
                Case 28 'The drivers for this device are not installed.
                    tmpcolr = 12
                Case 29 'This device is disabled because the firmware of the device did not give it the required resources.
                    tmpcolr = 12
                Case 30 'This device is using an Interrupt Request (IRQ) resource that another device is using.
                    tmpcolr = 12
                Case 31 'This device is not working properly because Windows cannot load the drivers required for this device.
                    tmpcolr = 12
            End Select
            diaConfigManagerErrorCode(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & ltmp & ";"
            strDisplay = moItem.GetPropertyValue("ErrorDescription")
            If strDisplay = "" Then strDisplay = "null"
            tmnwmi = tmnwmi & strDisplay & ";"
            strDisplay = ""
            jtmp = moItem.GetPropertyValue("LastErrorCode")
            tmnwmi = tmnwmi & jtmp & ";"
            strDisplay = moItem.GetPropertyValue("Status")
            tmpstatus = strDisplay
            ' The text is lowercased before matching. A null Status is rated 0.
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
            If strDisplay = "" Then strDisplay = "null"
            tmnwmi = tmnwmi & strDisplay & ";"
            strDisplay = ""
            ktmp = moItem.GetPropertyValue("StatusInfo")
            Select Case ktmp
                Case 1 'OTHER
                    tmpcolr = 2
                Case 2 'UNKNOWN 
                    tmpcolr = 2
                Case 3 'ENABLED
                    tmpcolr = 2
                Case 4 'DISABLED
                    tmpcolr = 6
                Case 5 'NOT_APPLICABLE
                    tmpcolr = 2
            End Select
            diaStatusInfo(fno) = tmpcolr
            tmpcolr = 0
            ' After this reset, an Availability outside 1 to 21 on the next controller is stored
            ' as 0.
            tmpcolr = 0
            tmnwmi = tmnwmi & ktmp & ";"
            strDisplay = ""
            strDisplay = moItem.GetPropertyValue("Name")
            If strDisplay = "" Then strDisplay = "null"
            tmnwmi = tmnwmi & strDisplay & "|"
            strDisplay = ""
            fno = fno + 1
            moItem.Dispose()
        Next
        Data.Dispose()
        osearcher.Dispose()
        ' This converts the count to the last index, so one controller gives "IDECON \0;" and none
        ' gives "IDECON \-1;".
        fno = fno - 1
        ' The field order and separators are the same as in the HEATPIPE line.
        sen_diag = "IDECON \" & fno & ";" & tmnwmi

    End Sub
End Class
