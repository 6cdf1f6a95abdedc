Imports System.Management

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads every Win32_SerialPort from the scope in wmprobe. Leaves one colour per device in
    ''' diaAvailability, diaConfigManagerErrorCode, diastatus and diaStatusInfo, plus a summary in
    ''' sen_diag. All probes share these fields, so they must not overlap, and sen_diag must be read
    ''' before the next probe starts.
    ''' </summary>
    Private Sub probe_serial()
        'Serial Port
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        Dim tmpdesc As String
        Dim tmpavail As Integer
        Dim tmpconfigcode As Integer
        Dim tmplasterrcode As Long
        Dim tmpsinfo As Integer
        Dim scope As New ManagementScope(wmprobe)
        ' Connect runs before On Error Resume Next is active, so an unreachable or invalid scope
        ' raises to the caller and sen_diag stays empty.
        scope.Connect()

        Dim searcher As New ManagementObjectSearcher(scope.Path.ToString(), "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name From Win32_SerialPort")
        Dim moCollection As ManagementObjectCollection = searcher.Get()
        For Each mo As ManagementObject In moCollection
            ' From here on, every failing statement is skipped for the rest of the procedure, not
            ' only for this iteration. A write past the end of a dia array, or a property that
            ' cannot convert, is silently dropped, and the loop carries on with the values left
            ' from before.
            On Error Resume Next
            tmpavail = mo.GetPropertyValue("Availability")
            ' Codes outside 1 to 21, including a null read as 0, match no case and store 0:
            ' tmpcolr is cleared after every store (Nothing before the first).
            Select Case tmpavail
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
            ' Colour scale shared by all probes: 2 for ok and neutral states, 6 for in-between
            ' states such as stopping or no contact, 12 for failures.
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & CStr(tmpavail) & ";"


            tmpconfigcode = mo.GetPropertyValue("ConfigManagerErrorCode")
            ' Codes above 31 match no case and store 0.
            Select Case tmpconfigcode
                Case 0
                    tmpcolr = 2
                Case 1
                    tmpcolr = 6    'This device is not configured correctly
                Case 2
                    tmpcolr = 6    'Windows cannot load the driver for this device
                Case 3
                    tmpcolr = 6    'The driver for this device might be corrupted 
                Case 4
                    tmpcolr = 6   'This device is not working properly. One of its drivers or the registry might be corrupted.	
                Case 5
                    tmpcolr = 6    'The driver for this device needs a resource that Windows cannot manage
                Case 6
                    tmpcolr = 6    'The boot configuration for this device conflicts with other devices.	
                Case 7
                    tmpcolr = 6    'Cannot filter
                Case 8
                    tmpcolr = 6   'The driver loader for the device is missing
                Case 9
                    tmpcolr = 6   'This device is not working properly because the controlling firmware is reporting the resources for the device incorrectly
                Case 10
                    tmpcolr = 6   'This device cannot start
                Case 11
                    tmpcolr = 12   'This device failed
                Case 12
                    tmpcolr = 6   'This device cannot find enough free resources that it can use
                Case 13
                    tmpcolr = 6  'Windows cannot verify this device's resources
                Case 14
                    tmpcolr = 6   'This device cannot work properly until you restart your computer
                Case 15
                    tmpcolr = 12  'This device is not working properly because there is probably a re-enumeration problem
                Case 16
                    tmpcolr = 6   'Windows cannot identify all of the resources that this device uses
                Case 17
                    tmpcolr = 6   'This device is requesting an unknown resource type
                Case 18
                    tmpcolr = 6   'Reinstall the drivers for this device
                Case 19
                    tmpcolr = 12    'Failure using the VxD loader
                Case 20
                    tmpcolr = 12    'Your registry might be corrupted
                Case 21
                    tmpcolr = 12    'System failure. If changing the device driver is ineffective
                Case 22
                    tmpcolr = 12 'This device is disabled
                Case 23
                    tmpcolr = 12  'System failure. If changing the device driver is ineffective
                Case 24
                    tmpcolr = 12   'This device is not present, is not working properly, or does not have all of its drivers installed
                Case 25
                    tmpcolr = 6   'Windows is still setting up this device
                Case 26
                    tmpcolr = 6   'Windows is still setting up this device
                Case 27
                    tmpcolr = 6   'This device does not have valid logcal configuration
                Case 28
                    tmpcolr = 12   'The drivers fpor this device are not installed
                Case 29
                    tmpcolr = 12   'This device is disabled because the firmware of the device did not give it the required resources
                Case 30
                    tmpcolr = 12  '	This device is using an Interrupt Request (IRQ) resource that another device is using
                Case 31
                    tmpcolr = 12    'This device is not working properly because Windows cannot load the drivers required for this device
            End Select
            diaConfigManagerErrorCode(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & CStr(tmpconfigcode) & ";"


            tmpdesc = mo.GetPropertyValue("ErrorDescription")
            ' A null ErrorDescription compares equal to "", so missing and empty both become the
            ' literal null and every device keeps the same field count.
            If tmpdesc = "" Then tmpdesc = "null"
            tmnwmi = tmnwmi & tmpdesc & ";"
            tmpdesc = ""

            tmplasterrcode = mo.GetPropertyValue("LastErrorCode")
            tmnwmi = tmnwmi & CStr(tmplasterrcode) & ";"

            tmpdesc = mo.GetPropertyValue("Status")
            tmpstatus = tmpdesc

            ' If Status is null, ToLower throws and is skipped, so diastatus gets 0. The null
            ' check below still writes "null", because VB compares Nothing as equal to "".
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
            If tmpdesc = "" Then tmpdesc = "null"
            tmnwmi = tmnwmi & tmpdesc & ";"
            tmpdesc = ""

            tmpsinfo = mo.GetPropertyValue("StatusInfo")
            ' Values outside 1 to 5 store 0.
            Select Case tmpsinfo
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
            ' Reset so that an unmatched Availability code on the next device stores 0 rather than
            ' this device's StatusInfo colour.
            tmpcolr = 0
            tmnwmi = tmnwmi & CStr(tmpsinfo) & ";"


            tmpdesc = ""


            tmpdesc = mo.GetPropertyValue("Name")
            If tmpdesc = "" Then tmpdesc = "null"
            ' Each device ends with "|" after seven ";"-separated fields: Availability,
            ' ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name.
            ' Anything splitting sen_diag must follow this order.
            tmnwmi = tmnwmi & tmpdesc & "|"
            tmpdesc = ""

            fno = fno + 1
            mo.Dispose()
        Next
        moCollection.Dispose()
        searcher.Dispose()

        ' fno now holds the index of the last device, not the count. Two ports give "SERIAL
        ' \1;3;0;null;0;OK;3;COM1|3;0;null;0;OK;3;COM2|", and no ports give "SERIAL \-1;".
        fno = fno - 1
        sen_diag = "SERIAL \" & CStr(fno) & ";" & tmnwmi
    End Sub


    ''' <summary>
    ''' Reads PowerSupplyState and Name from Win32_ComputerSystem and writes only diastatus. Each
    ''' entry in the summary holds two fields, the state text and the name.
    ''' </summary>
    Private Sub probe_power()
        'Power Units
        sntem = 0
        fno = 0
        sen_diag = ""
        tmnwmi = ""
        tglwmi = ""
        Dim tmpdesc As String
        Dim tmppwr As Integer

        Dim scope As New ManagementScope(wmprobe)
        scope.Connect()

        Dim searcher As New ManagementObjectSearcher(scope.Path.ToString(), "Select PowerSupplyState, Name From Win32_ComputerSystem")
        Dim moCollection As ManagementObjectCollection = searcher.Get()

        For Each mo As ManagementObject In moCollection
            On Error Resume Next
            tmppwr = mo.GetPropertyValue("PowerSupplyState")
            ' Values outside 1 to 6, including a null read as 0, leave tmpdesc empty or unset,
            ' which is written as "null", and store 0 in diastatus.
            Select Case tmppwr
                Case 1
                    tmpdesc = "other"
                    tmpcolr = 2
                Case 2
                    tmpdesc = "unknown"
                    tmpcolr = 2
                Case 3
                    tmpdesc = "safe"
                    tmpcolr = 2
                Case 4
                    tmpdesc = "warning"
                    tmpcolr = 6
                Case 5
                    tmpdesc = "critical"
                    tmpcolr = 12
                Case 6
                    tmpdesc = "non-recoverable "
                    tmpcolr = 12
            End Select

            diastatus(fno) = tmpcolr
            tmpcolr = 0
            If tmpdesc = "" Then tmpdesc = "null"
            tmnwmi = tmnwmi & tmpdesc & ";"
            tmpdesc = ""

            tmpdesc = mo.GetPropertyValue("Name")
            If tmpdesc = "" Then tmpdesc = "null"
            tmnwmi = tmnwmi & tmpdesc & "|"
            tmpdesc = ""

            fno = fno + 1

            mo.Dispose()
        Next
        moCollection.Dispose()
        searcher.Dispose()
        fno = fno - 1
        ' Same index convention as probe_serial: one computer system gives "POWER \0;".
        sen_diag = "POWER \" & CStr(fno) & ";" & tmnwmi

    End Sub


    ''' <summary>
    ''' Same steps and seven-field layout as probe_serial, run against Win32_SoundDevice.
    ''' </summary>
    Private Sub probe_sound()


        'Sound
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        Dim tmpdesc As String
        Dim tmpavail As Integer
        Dim tmpconfigcode As Integer
        Dim tmplasterrcode As Long
        Dim tmpsinfo As Integer
        Dim scope As New ManagementScope(wmprobe)
        scope.Connect()

        Dim searcher As New ManagementObjectSearcher(scope.Path.ToString(), "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo,Name From Win32_SoundDevice")
        Dim moCollection As ManagementObjectCollection = searcher.Get()
        For Each mo As ManagementObject In moCollection
            On Error Resume Next
            tmpavail = mo.GetPropertyValue("Availability")
            Select Case tmpavail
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
            tmnwmi = tmnwmi & CStr(tmpavail) & ";"


            tmpconfigcode = mo.GetPropertyValue("ConfigManagerErrorCode")
            Select Case tmpconfigcode
                Case 0
                    tmpcolr = 2
                Case 1
                    tmpcolr = 6    'This device is not configured correctly
                Case 2
                    tmpcolr = 6    'Windows cannot load the driver for this device
                Case 3
                    tmpcolr = 6    'The driver for this device might be corrupted 
                Case 4
                    tmpcolr = 6   'This device is not working properly. One of its drivers or the registry might be corrupted.	
                Case 5
                    tmpcolr = 6    'The driver for this device needs a resource that Windows cannot manage
                Case 6
                    tmpcolr = 6    'The boot configuration for this device conflicts with other devices.	
                Case 7
                    tmpcolr = 6    'Cannot filter
                Case 8
                    tmpcolr = 6   'The driver loader for the device is missing
                Case 9
                    tmpcolr = 6   'This device is not working properly because the controlling firmware is reporting the resources for the device incorrectly
                Case 10
                    tmpcolr = 6   'This device cannot start
                Case 11
                    tmpcolr = 12   'This device failed
                Case 12
                    tmpcolr = 6   'This device cannot find enough free resources that it can use
                Case 13
                    tmpcolr = 6  'Windows cannot verify this device's resources
                Case 14
                    tmpcolr = 6   'This device cannot work properly until you restart your computer
                Case 15
                    tmpcolr = 12  'This device is not working properly because there is probably a re-enumeration problem
                Case 16
                    tmpcolr = 6   'Windows cannot identify all of the resources that this device uses
                Case 17
                    tmpcolr = 6   'This device is requesting an unknown resource type
                Case 18
                    tmpcolr = 6   'Reinstall the drivers for this device
                Case 19
                    tmpcolr = 12    'Failure using the VxD loader
                Case 20
                    tmpcolr = 12    'Your registry might be corrupted
                Case 21
                    tmpcolr = 12    'System failure. If changing the device driver is ineffective
                Case 22
                    tmpcolr = 12 'This device is disabled
                Case 23
                    tmpcolr = 12  'System failure. If changing the device driver is ineffective
                Case 24
                    tmpcolr = 12   'This device is not present, is not working properly, or does not have all of its drivers installed
                Case 25
                    tmpcolr = 6   'Windows is still setting up this device
                Case 26
                    tmpcolr = 6   'Windows is still setting up this device
                Case 27
                    tmpcolr = 6   'This device does not have valid logcal configuration
                Case 28
                    tmpcolr = 12   'The drivers fpor this device are not installed
                Case 29
                    tmpcolr = 12   'This device is disabled because the firmware of the device did not give it the required resources
                Case 30
                    tmpcolr = 12  '	This device is using an Interrupt Request (IRQ) resource that another device is using
                Case 31
                    tmpcolr = 12    'This device is not working properly because Windows cannot load the drivers required for this device
            End Select

            diaConfigManagerErrorCode(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & CStr(tmpconfigcode) & ";"

            tmpdesc = mo.GetPropertyValue("ErrorDescription")
            If tmpdesc = "" Then tmpdesc = "null"
            tmnwmi = tmnwmi & tmpdesc & ";"
            tmpdesc = ""

            tmplasterrcode = mo.GetPropertyValue("LastErrorCode")
            tmnwmi = tmnwmi & CStr(tmplasterrcode) & ";"

            tmpdesc = mo.GetPropertyValue("Status")
            tmpstatus = tmpdesc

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
            If tmpdesc = "" Then tmpdesc = "null"
            tmnwmi = tmnwmi & tmpdesc & ";"
            tmpdesc = ""


            tmpsinfo = mo.GetPropertyValue("StatusInfo")
            ' StatusInfo 2 and 5 map to 2, as in probe_serial.
            Select Case tmpsinfo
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
            tmnwmi = tmnwmi & CStr(tmpsinfo) & ";"


            tmpdesc = ""


            tmpdesc = mo.GetPropertyValue("Name")
            If tmpdesc = "" Then tmpdesc = "null"
            tmnwmi = tmnwmi & tmpdesc & "|"
            tmpdesc = ""

            fno = fno + 1
            mo.Dispose()
        Next
        moCollection.Dispose()
        searcher.Dispose()

        fno = fno - 1
        ' One sound device gives "SOUND \0;"; none gives "SOUND \-1;".
        sen_diag = "SOUND \" & CStr(fno) & ";" & tmnwmi

    End Sub


    ''' <summary>
    ''' Reads Win32_PhysicalMemory. A module with FormFactor 0 is skipped entirely: it gets no dia
    ''' entry and no summary entry, and it does not raise the index in the header.
    ''' </summary>
    Private Sub probe_systemmemory()


        sntem = 0
        fno = 0
        sen_diag = ""
        tmnwmi = ""
        tglwmi = ""
        Dim tmpdesc As String


        Dim scope As New ManagementScope(wmprobe)
        scope.Connect()

        Dim searcher As New ManagementObjectSearcher(scope.Path.ToString(), "Select FormFactor, Status, Name From Win32_PhysicalMemory")
        Dim moCollection As ManagementObjectCollection = searcher.Get()
        For Each mo As ManagementObject In moCollection
            On Error Resume Next
            ' A null FormFactor gives Nothing, which is not "0", so the module is included.
            wmi_formfactor = CStr(mo.GetPropertyValue("FormFactor"))
            tmpdesc = mo.GetPropertyValue("Status")
            If wmi_formfactor <> "0" Then
                tmpstatus = tmpdesc
                On Error Resume Next
                tmpstatus = tmpstatus.ToLower()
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
                ' Only diastatus is written for memory. The other dia arrays keep whatever an
                ' earlier probe left in them.
                diastatus(fno) = tmpcolr
                tmpcolr = 0
                If tmpdesc = "" Then tmpdesc = "null"
                tmnwmi = tmnwmi & tmpdesc & ";"
                tmpdesc = ""

                tmpdesc = mo.GetPropertyValue("Name")
                If tmpdesc = "" Then tmpdesc = "null"
                ' Memory entries hold two fields, Status then Name.
                tmnwmi = tmnwmi & tmpdesc & "|"
                tmpdesc = ""

                fno = fno + 1
            End If

            mo.Dispose()
        Next
        moCollection.Dispose()
        searcher.Dispose()
        ' The header holds the last index of the included modules: four modules with one
        ' FormFactor 0 give "MEMORY \2;".
        fno = fno - 1
        sen_diag = "MEMORY \" & CStr(fno) & ";" & tmnwmi

    End Sub


End Class
