Imports System.Management

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every Win32_Refrigeration instance from the local root\CIMV2 namespace. It builds
    ''' sen_diag as "REFR \", the highest device index, ";" and one record per device, and stores
    ''' four grades per device. Errors from Connect or the query reach the caller, because the error
    ''' handler is only switched on inside the loop.
    ''' </summary>
    Private Sub probe_refrigeration()

        ' Clearing sen_diag before Connect means that if Connect or the query throws, a caller
        ' that catches the exception finds an empty string rather than the previous probe's
        ' report.
        sen_diag = ""
        ' fno is both the index into the four dia arrays and the running device count; starting at
        ' 0 puts the first device's grades at index 0.
        fno = 0
        ' tmnwmi collects the device records for this run only; without this reset, records left
        ' from the previous probe would sit in front of this report.
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        ' tmpstrng starts as Nothing and holds, in turn, the table text, ErrorDescription, Status
        ' and Name of each device.
        Dim tmpstrng As String
        Dim tmpAvailability As Integer
        Dim tmpConfigManagerErrorCode As Integer
        ' LastErrorCode is held in a Long so that a code above the Integer range still converts; a
        ' null value becomes 0 rather than the literal null.
        Dim tmpLastErrorCode As Long
        Dim tmpStatusInfo As Integer

        ' A namespace path with no server name targets the local machine; the serial, power, sound
        ' and memory probes instead take their scope from wmprobe.
        Dim scope As New ManagementScope("root\CIMV2")
        scope.Connect()

        ' The query names exactly the seven properties the loop reads. A new record field needs
        ' its property added to this list too, since reading a property left out of the Select
        ' fails and, under the loop's handler, is skipped.
        Dim query As New ObjectQuery("Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name From Win32_Refrigeration")
        ' The searcher gets the scope's path as text, not the scope object, so it builds its own
        ' scope from that path; the connected scope above is used here only for its Path.
        Dim search As New ManagementObjectSearcher(scope.Path.ToString(), query.QueryString)
        Dim info As ManagementObjectCollection = search.Get()
        Dim wmiobj As ManagementObject

        ' Records are appended in the order the collection enumerates devices, and that order also
        ' fixes which dia index each device gets.
        For Each wmiobj In info

            ' Once executed, this handler stays active for the rest of the procedure, not just
            ' this iteration. A property read that fails leaves the variable holding the previous
            ' device's value. Any later failing statement, Dispose included, is skipped without
            ' notice.
            On Error Resume Next
            ' A null WMI value converts to 0 for an Integer, so a missing Availability reads as 0
            ' and matches no case below.
            tmpAvailability = wmiobj.GetPropertyValue("Availability")


            ' All four tables assign only the grades 2, 6 and 12, so grades from different
            ' properties can be compared directly. A code outside 1 to 21 stores 0: tmpcolr is
            ' cleared after every store (Nothing before the first).
            Select Case tmpAvailability
                ' Example: Availability 3 leaves tmpcolr at 2, so diaAvailability(fno) becomes 2
                ' and the record starts with "3;".
                Case 1
                    tmpstrng = "Other"
                    tmpcolr = 2
                Case 2
                    tmpstrng = "Unknown"
                    tmpcolr = 2
                Case 3
                    tmpstrng = "Running or Full Power"
                    tmpcolr = 2
                Case 4
                    tmpstrng = "Warning"
                    tmpcolr = 6
                Case 5
                    tmpstrng = "In Test"
                    tmpcolr = 2
                Case 6
                    tmpstrng = "Not Applicable"
                    tmpcolr = 2
                ' Power Off shares grade 12 with Degraded, Not Installed and Install Error (10 to
                ' 12); these four are the only Availability codes graded 12.
                Case 7
                    tmpstrng = "Power Off"
                    tmpcolr = 12
                Case 8
                    tmpstrng = "Off Line"
                    tmpcolr = 6
                Case 9
                    tmpstrng = "Off Duty"
                    tmpcolr = 6
                Case 10
                    tmpstrng = "Degraded"
                    tmpcolr = 12
                Case 11
                    tmpstrng = "Not Installed"
                    tmpcolr = 12
                Case 12
                    tmpstrng = "Install Error"
                    tmpcolr = 12
                ' Among the power-save codes, 13 and 15 grade 2 while 14 and 17 grade 6, so a
                ' device in low-power mode or with a power-save warning shows as in-between.
                Case 13
                    tmpstrng = "Power Save - Unknown"
                    tmpcolr = 2
                Case 14
                    tmpstrng = "Power Save - Low Power Mode"
                    tmpcolr = 6
                Case 15
                    tmpstrng = "Power Save - Standby"
                    tmpcolr = 2
                Case 16
                    tmpstrng = "Power Cycle"
                    tmpcolr = 2
                Case 17
                    tmpstrng = "Power Save - Warning"
                    tmpcolr = 6
                Case 18
                    tmpstrng = "Paused"
                    tmpcolr = 2
                Case 19
                    tmpstrng = "Not Ready"
                    tmpcolr = 2
                Case 20
                    tmpstrng = "Not Configured"
                    tmpcolr = 6
                Case 21
                    tmpstrng = "Quiesced"
                    tmpcolr = 2
            End Select

            ' All four dia arrays are indexed by fno, so index 0 in each belongs to the first
            ' record after the header, index 1 to the second, and so on.
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0
            ' The record carries the numeric code, not the table's text: Availability 7 is written
            ' as "7;" even though the table matched Power Off.
            tmnwmi = tmnwmi + CStr(tmpAvailability) + ";"
            tmpConfigManagerErrorCode = wmiobj.GetPropertyValue("ConfigManagerErrorCode")
            ' A code outside 0 to 31 matches nothing, so 0 is stored as this device's error-code
            ' grade.
            Select Case tmpConfigManagerErrorCode
                ' Code 0 is the only Configuration Manager code graded 2; every listed nonzero
                ' code grades 6 or 12, so any reported problem shows as at least a warning.
                Case 0
                    tmpstrng = "This device is working properly"
                    tmpcolr = 2
                Case 1
                    tmpstrng = "This device is not configured correctly"
                    tmpcolr = 6
                Case 2
                    tmpstrng = "Windows cannot load the driver for this device"
                    tmpcolr = 6
                Case 3
                    tmpstrng = "The driver for this device might be corrupted"
                    tmpcolr = 6
                Case 4
                    tmpstrng = "This device is not working properly"
                    tmpcolr = 6
                Case 5
                    tmpstrng = "The driver for this device needs a resource that Windows cannot manage"
                    tmpcolr = 6
                Case 6
                    tmpstrng = "The boot configuration for this device conflicts with other devices"
                    tmpcolr = 6
                Case 7
                    tmpstrng = "Cannot filter"
                    tmpcolr = 6
                Case 8
                    tmpstrng = "The driver loader for the device is missing"
                    tmpcolr = 6
                Case 9
                    tmpstrng = "This device is not working properly; the controlling firmware is incorrectly reporting the resources for the device"
                    tmpcolr = 6
                Case 10
                    tmpstrng = "This device cannot start"
                    tmpcolr = 6
                ' Code 11 is the first code graded 12; every code from 19 to 24 and from 28 to 31
                ' is graded 12 as well, with 15 the only other one.
                Case 11
                    tmpstrng = "This device failed"
                    tmpcolr = 12
                Case 12
                    tmpstrng = "This device cannot find enough free resources to use"
                    tmpcolr = 6
                Case 13
                    tmpstrng = "Windows cannot verify this device's resources"
                    tmpcolr = 6
                Case 14
                    tmpstrng = "This device cannot work properly until you restart your computer"
                    tmpcolr = 6
                Case 15
                    tmpstrng = "This device is not working properly because there is probably a re-enumeration problem"
                    tmpcolr = 12
                Case 16
                    tmpstrng = "Windows cannot identify all of the resources that this device uses"
                    tmpcolr = 6
                Case 17
                    tmpstrng = "This device is asking for an unknown resource type"
                    tmpcolr = 6
                Case 18
                    tmpstrng = "Reinstall the drivers for this device"
                    tmpcolr = 6
                Case 19
                    tmpstrng = "Failure using the VxD loader"
                    tmpcolr = 12
                Case 20
                    tmpstrng = "Registry might be corrupted"
                    tmpcolr = 12
                Case 21
                    tmpstrng = "System failure: Try changing the driver for this device. If that does not work, see your hardware documentation. Windows is removing this device"
                    tmpcolr = 12
                Case 22
                    tmpstrng = "This device is disabled"
                    tmpcolr = 12
                Case 23
                    tmpstrng = "System failure: Try changing the driver for this device. If that does not work, see your hardware documentation"
                    tmpcolr = 12
                Case 24
                    tmpstrng = "This device is not present, is not working properly, or does not have all its drivers installed"
                    tmpcolr = 12
                ' Codes 25 and 26 carry the same text and the same grade 6.
                Case 25
                    tmpstrng = "Windows is still setting up this device"
                    tmpcolr = 6
                Case 26
                    tmpstrng = "Windows is still setting up this device"
                    tmpcolr = 6
                Case 27
                    tmpstrng = "This device does not have valid log configuration"
                    tmpcolr = 6
                Case 28
                    tmpstrng = "The drivers for this device are not installed"
                    tmpcolr = 12
                Case 29
                    tmpstrng = "This device is disabled because the firmware of the device did not give it the required resources"
                    tmpcolr = 12
                Case 30
                    tmpstrng = "This device is using an Interrupt Request (IRQ) resource that another device is using"
                    tmpcolr = 12
                Case 31
                    tmpstrng = "This device is not working properly because Windows cannot load the drivers required for this device"
                    tmpcolr = 12
            End Select
            ' With code 22 this stores 12; with a code of 40 nothing matches and it stores 0, the
            ' same as an unlisted Availability.
            diaConfigManagerErrorCode(fno) = tmpcolr
            tmpcolr = 0
            ' Like Availability, the error code enters the record as its number, here as the
            ' second field.
            tmnwmi = tmnwmi + CStr(tmpConfigManagerErrorCode) + ";"

            tmpstrng = wmiobj.GetPropertyValue("ErrorDescription")
            ' A null string property comes back as Nothing, which VB treats as equal to "". Both
            ' missing and empty text are therefore written as the literal null, which keeps seven
            ' fields in every record.
            If tmpstrng = "" Then tmpstrng = "null"
            tmnwmi = tmnwmi + tmpstrng + ";"
            tmpstrng = ""

            ' A null LastErrorCode converts to 0, so unlike the text fields this numeric field
            ' never shows null; 0 in the report can mean either zero or missing.
            tmpLastErrorCode = wmiobj.GetPropertyValue("LastErrorCode")
            tmnwmi = tmnwmi + CStr(tmpLastErrorCode) + ";"
            tmpstrng = wmiobj.GetPropertyValue("Status")
            tmpstatus = tmpstrng
            ' Matching is case-insensitive through ToLower. The report keeps Status in its
            ' original casing, because tmpstrng is appended rather than tmpstatus. A status not
            ' listed here, or a null one, stores 0.
            Select Case tmpstatus.ToLower()

                ' Example: Status "Pred Fail" lowercases to "pred fail" and stores 12; "OK" stores
                ' 2.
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
                ' Stopping, no contact and lost comm are the only Status values graded 6; the
                ' other failure words (error, degraded, pred fail, stressed, nonrecover) grade 12.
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


            ' This slot is written for each device even when no Status matched, storing 0 then.
            diastatus(fno) = tmpcolr
            tmpcolr = 0

            ' The Status table sets only tmpcolr, so tmpstrng still holds the raw Status read
            ' above and this test sees the value as WMI returned it.
            If tmpstrng = "" Then tmpstrng = "null"
            tmnwmi = tmnwmi + tmpstrng + ";"
            tmpstrng = ""
            ' A null StatusInfo converts to 0, which the table below does not list.
            tmpStatusInfo = wmiobj.GetPropertyValue("StatusInfo")

            ' A value outside 1 to 5 stores 0.
            Select Case tmpStatusInfo
                Case 1
                    tmpstrng = "Other"
                    tmpcolr = 2
                Case 2
                    tmpstrng = "Unknown"
                    tmpcolr = 2
                Case 3
                    tmpstrng = "Enabled"
                    tmpcolr = 2
                ' Disabled (4) is the only StatusInfo value graded 6, and none in this table
                ' reaches 12.
                Case 4
                    tmpstrng = "Disabled"
                    tmpcolr = 6
                Case 5
                    tmpstrng = "Not Applicable"
                    tmpcolr = 2
            End Select

            diaStatusInfo(fno) = tmpcolr
            tmpcolr = 0
            ' Clearing here means an unmatched Availability on the next device is graded 0.
            tmpcolr = 0

            ' StatusInfo enters the record as its number, the sixth field, just before Name.
            tmnwmi = tmnwmi + CStr(tmpStatusInfo) + ";"
            tmpstrng = ""

            ' Name is the only field followed by "|" instead of ";", so it closes the record; a
            ' null or empty Name is written as null.
            tmpstrng = wmiobj.GetPropertyValue("Name")
            If tmpstrng = "" Then tmpstrng = "null"

            ' Fields are separated by ";" and records by "|". Example: Availability 3, error code
            ' 0, no description, LastErrorCode 0, Status "OK", StatusInfo 3, Name "Fan1" gives
            ' "3;0;null;0;OK;3;Fan1|".
            tmnwmi = tmnwmi + tmpstrng + "|"
            tmpstrng = ""
            ' fno rises once per enumerated device even if some reads in this pass failed, because
            ' the handler skips failures and execution still reaches this line.
            fno = fno + 1

            ' Each device object is disposed as soon as its record is written, rather than being
            ' left to the collection's Dispose.
            wmiobj.Dispose()
        Next
        ' With no devices the loop body never runs, so the error handler was never switched on and
        ' a failure in these Dispose calls reaches the caller.
        info.Dispose()
        search.Dispose()

        ' fno ends equal to the device count, so this turns it into the highest index used. Two
        ' devices give "REFR \1;..." and none gives "REFR \-1;".
        fno = fno - 1
        ' sen_diag is set only here, after the loop, so it stays empty until every device has been
        ' read.
        sen_diag = "REFR \" + CStr(fno) + ";" + tmnwmi


    End Sub

    ''' <summary>
    ''' This runs the same steps as probe_refrigeration over Win32_SCSIController, with the prefix
    ''' "SCSI \". The record layout and grade tables are identical in both, so a change to one
    ''' needs the same change in the other.
    ''' </summary>
    Private Sub probe_scsi()

        ' These resets match probe_refrigeration's; both probes write the same fields, so
        ' whichever ran last owns sen_diag, fno and the dia arrays.
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        Dim tmpstrng As String
        Dim tmpAvailability As Integer
        Dim tmpConfigManagerErrorCode As Integer
        Dim tmpLastErrorCode As Long
        Dim tmpStatusInfo As Integer

        ' As in probe_refrigeration, the scope is the fixed local root\CIMV2 path, not wmprobe.
        Dim scope As New ManagementScope("root\CIMV2")
        scope.Connect()

        ' Same seven properties as the refrigeration query, read in the same order, so both
        ' reports split the same way.
        Dim query As New ObjectQuery("Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name From Win32_SCSIController")
        Dim search As New ManagementObjectSearcher(scope.Path.ToString(), query.QueryString)
        Dim info As ManagementObjectCollection = search.Get()
        Dim wmiobj As ManagementObject

        For Each wmiobj In info

            ' This handler also stays on for the rest of the procedure. A failed read keeps the
            ' previous device's value.
            On Error Resume Next
            ' A null Availability reads as 0, which no case below lists.
            tmpAvailability = wmiobj.GetPropertyValue("Availability")


            ' An unmatched code stores 0: tmpcolr is cleared after every store (Nothing before the
            ' first).
            Select Case tmpAvailability
                Case 1
                    tmpstrng = "Other"
                    tmpcolr = 2
                Case 2
                    tmpstrng = "Unknown"
                    tmpcolr = 2
                ' A controller running at full power (3) stores 2, while Warning (4) stores 6 and
                ' Power Off (7) stores 12.
                Case 3
                    tmpstrng = "Running or Full Power"
                    tmpcolr = 2
                Case 4
                    tmpstrng = "Warning"
                    tmpcolr = 6
                Case 5
                    tmpstrng = "In Test"
                    tmpcolr = 2
                Case 6
                    tmpstrng = "Not Applicable"
                    tmpcolr = 2
                Case 7
                    tmpstrng = "Power Off"
                    tmpcolr = 12
                Case 8
                    tmpstrng = "Off Line"
                    tmpcolr = 6
                Case 9
                    tmpstrng = "Off Duty"
                    tmpcolr = 6
                Case 10
                    tmpstrng = "Degraded"
                    tmpcolr = 12
                Case 11
                    tmpstrng = "Not Installed"
                    tmpcolr = 12
                Case 12
                    tmpstrng = "Install Error"
                    tmpcolr = 12
                Case 13
                    tmpstrng = "Power Save - Unknown"
                    tmpcolr = 2
                Case 14
                    tmpstrng = "Power Save - Low Power Mode"
                    tmpcolr = 6
                Case 15
                    tmpstrng = "Power Save - Standby"
                    tmpcolr = 2
                Case 16
                    tmpstrng = "Power Cycle"
                    tmpcolr = 2
                Case 17
                    tmpstrng = "Power Save - Warning"
                    tmpcolr = 6
                Case 18
                    tmpstrng = "Paused"
                    tmpcolr = 2
                Case 19
                    tmpstrng = "Not Ready"
                    tmpcolr = 2
                Case 20
                    tmpstrng = "Not Configured"
                    tmpcolr = 6
                Case 21
                    tmpstrng = "Quiesced"
                    tmpcolr = 2
            End Select

            ' The first controller's grade lands at index 0, matching the first record after the
            ' header.
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi + CStr(tmpAvailability) + ";"
            tmpConfigManagerErrorCode = wmiobj.GetPropertyValue("ConfigManagerErrorCode")
            ' A code outside 0 to 31 stores 0.
            Select Case tmpConfigManagerErrorCode
                ' Example: a controller reporting code 28 stores 12; code 10 stores 6.
                Case 0
                    tmpstrng = "This device is working properly"
                    tmpcolr = 2
                Case 1
                    tmpstrng = "This device is not configured correctly"
                    tmpcolr = 6
                Case 2
                    tmpstrng = "Windows cannot load the driver for this device"
                    tmpcolr = 6
                Case 3
                    tmpstrng = "The driver for this device might be corrupted"
                    tmpcolr = 6
                Case 4
                    tmpstrng = "This device is not working properly"
                    tmpcolr = 6
                Case 5
                    tmpstrng = "The driver for this device needs a resource that Windows cannot manage"
                    tmpcolr = 6
                Case 6
                    tmpstrng = "The boot configuration for this device conflicts with other devices"
                    tmpcolr = 6
                Case 7
                    tmpstrng = "Cannot filter"
                    tmpcolr = 6
                Case 8
                    tmpstrng = "The driver loader for the device is missing"
                    tmpcolr = 6
                Case 9
                    tmpstrng = "This device is not working properly; the controlling firmware is incorrectly reporting the resources for the device"
                    tmpcolr = 6
                Case 10
                    tmpstrng = "This device cannot start"
                    tmpcolr = 6
                Case 11
                    tmpstrng = "This device failed"
                    tmpcolr = 12
                Case 12
                    tmpstrng = "This device cannot find enough free resources to use"
                    tmpcolr = 6
                Case 13
                    tmpstrng = "Windows cannot verify this device's resources"
                    tmpcolr = 6
                Case 14
                    tmpstrng = "This device cannot work properly until you restart your computer"
                    tmpcolr = 6
                Case 15
                    tmpstrng = "This device is not working properly because there is probably a re-enumeration problem"
                    tmpcolr = 12
                Case 16
                    tmpstrng = "Windows cannot identify all of the resources that this device uses"
                    tmpcolr = 6
                Case 17
                    tmpstrng = "This device is asking for an unknown resource type"
                    tmpcolr = 6
                Case 18
                    tmpstrng = "Reinstall the drivers for this device"
                    tmpcolr = 6
                Case 19
                    tmpstrng = "Failure using the VxD loader"
                    tmpcolr = 12
                Case 20
                    tmpstrng = "Registry might be corrupted"
                    tmpcolr = 12
                Case 21
                    tmpstrng = "System failure: Try changing the driver for this device. If that does not work, see your hardware documentation. Windows is removing this device"
                    tmpcolr = 12
                Case 22
                    tmpstrng = "This device is disabled"
                    tmpcolr = 12
                Case 23
                    tmpstrng = "System failure: Try changing the driver for this device. If that does not work, see your hardware documentation"
                    tmpcolr = 12
                Case 24
                    tmpstrng = "This device is not present, is not working properly, or does not have all its drivers installed"
                    tmpcolr = 12
                Case 25
                    tmpstrng = "Windows is still setting up this device"
                    tmpcolr = 6
                Case 26
                    tmpstrng = "Windows is still setting up this device"
                    tmpcolr = 6
                Case 27
                    tmpstrng = "This device does not have valid log configuration"
                    tmpcolr = 6
                Case 28
                    tmpstrng = "The drivers for this device are not installed"
                    tmpcolr = 12
                Case 29
                    tmpstrng = "This device is disabled because the firmware of the device did not give it the required resources"
                    tmpcolr = 12
                Case 30
                    tmpstrng = "This device is using an Interrupt Request (IRQ) resource that another device is using"
                    tmpcolr = 12
                Case 31
                    tmpstrng = "This device is not working properly because Windows cannot load the drivers required for this device"
                    tmpcolr = 12
            End Select
            ' An error code of 0 stores 2 here and writes "0;" as the second field.
            diaConfigManagerErrorCode(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi + CStr(tmpConfigManagerErrorCode) + ";"

            tmpstrng = wmiobj.GetPropertyValue("ErrorDescription")
            ' Nothing and "" both become the literal null, so the record keeps seven fields.
            If tmpstrng = "" Then tmpstrng = "null"
            tmnwmi = tmnwmi + tmpstrng + ";"
            tmpstrng = ""

            ' A null LastErrorCode writes 0, so this field never reads null.
            tmpLastErrorCode = wmiobj.GetPropertyValue("LastErrorCode")
            tmnwmi = tmnwmi + CStr(tmpLastErrorCode) + ";"
            tmpstrng = wmiobj.GetPropertyValue("Status")
            tmpstatus = tmpstrng
            ' Matching ignores case, but the report keeps the original text. An unlisted or null
            ' status stores 0.
            Select Case tmpstatus.ToLower()

                ' Example: "Degraded" lowercases to "degraded" and stores 12; "Lost Comm" stores
                ' 6.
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


            ' Written even when Status matched nothing, storing 0 then.
            diastatus(fno) = tmpcolr
            tmpcolr = 0

            ' tmpstrng still holds the raw Status, since the table above changes only tmpcolr.
            If tmpstrng = "" Then tmpstrng = "null"
            tmnwmi = tmnwmi + tmpstrng + ";"
            tmpstrng = ""
            tmpStatusInfo = wmiobj.GetPropertyValue("StatusInfo")

            ' StatusInfo outside 1 to 5, a null read as 0 included, matches nothing and stores 0.
            Select Case tmpStatusInfo
                Case 1
                    tmpstrng = "Other"
                    tmpcolr = 2
                Case 2
                    tmpstrng = "Unknown"
                    tmpcolr = 2
                Case 3
                    tmpstrng = "Enabled"
                    tmpcolr = 2
                Case 4
                    tmpstrng = "Disabled"
                    tmpcolr = 6
                Case 5
                    tmpstrng = "Not Applicable"
                    tmpcolr = 2
            End Select

            ' This is the last of the four dia writes for this controller; all four share index
            ' fno.
            diaStatusInfo(fno) = tmpcolr
            tmpcolr = 0
            ' This reset stops the next device's unmatched Availability from inheriting this
            ' grade.
            tmpcolr = 0

            tmnwmi = tmnwmi + CStr(tmpStatusInfo) + ";"
            tmpstrng = ""

            ' Name closes the record with "|"; a null or empty name is written as null.
            tmpstrng = wmiobj.GetPropertyValue("Name")
            If tmpstrng = "" Then tmpstrng = "null"

            ' One record per device has the layout
            ' Availability;ConfigManagerErrorCode;ErrorDescription;LastErrorCode;Status;StatusInfo;Name|.
            tmnwmi = tmnwmi + tmpstrng + "|"
            tmpstrng = ""
            ' The count rises for each enumerated controller, failed reads included, so the header
            ' index equals the record count minus one.
            fno = fno + 1

            ' Disposed per controller, as in probe_refrigeration.
            wmiobj.Dispose()
        Next
        ' With no controllers the handler never turned on, so an error here propagates to the
        ' caller.
        info.Dispose()
        search.Dispose()

        ' This gives the highest index, not the count: three controllers give "SCSI \2;", and
        ' none gives "SCSI \-1;".
        fno = fno - 1
        ' Assigned once after the loop; until then sen_diag stays "" from the reset above.
        sen_diag = "SCSI \" + CStr(fno) + ";" + tmnwmi


    End Sub

End Class
