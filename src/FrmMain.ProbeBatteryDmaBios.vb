Imports System.Management

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every Win32_Battery instance through the scope in wmprobe. It fills the four dia
    ''' arrays and builds sen_diag. Connect and Get run before On Error Resume Next is reached, so a
    ''' failed connection or query throws to the caller.
    ''' </summary>
    Private Sub probe_battery()


        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0

        Dim wmitext As String = ""

        Dim msProber As New System.Management.ManagementScope(wmprobe)

        msProber.Connect()

        Dim prober As System.Management.ManagementObjectSearcher = New System.Management.ManagementObjectSearcher(msProber.Path.ToString(), "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name  From Win32_Battery")
        Dim queryCollectiona As System.Management.ManagementObjectCollection = prober.[Get]()
        Dim mob As ManagementObject
        Dim availResult As Integer
        Dim cmecode As Integer
        Dim lasterrc As Long
        Dim statusinfo As Integer

        For Each mob In queryCollectiona
            ' From here on, any failing statement is skipped and the variable it would have set
            ' keeps its earlier value, possibly one from the previous instance.
            On Error Resume Next

            ' A null Availability converts to 0, which matches no Case.
            availResult = mob.GetPropertyValue("Availability")
            ' A value with no Case leaves tmpcolr at 0, as it is reset after every store, so the
            ' stored index is 0.
            Select Case (availResult)

                Case 1    'Available
                    tmpcolr = 2 '0x00008000
                Case 2    'On Line
                    tmpcolr = 2 '0x00008000

                Case 3    'Off Line
                    tmpcolr = 2 '0x00008000
                Case 4    'Off Duty
                    tmpcolr = 6 '0x00808000 'Disabled'
                Case 5    'Degraded
                    tmpcolr = 2 '0x00008000
                Case 6    'Not Installed
                    tmpcolr = 2 '0x00008000
                Case 7    'Install Error
                    tmpcolr = 12   '0x00000080 'Error'
                Case 8    'Power Save - Unknown
                    tmpcolr = 6 '0x00808000 'Disabled'
                Case 9    'Power Save - Low Power Mode'
                    tmpcolr = 6 '0x00808000 'Disabled'
                Case 10   'Power Save - Standby
                    tmpcolr = 12   '0x00000080 'Error'
                Case 11   'Power Cycle
                    tmpcolr = 12   '0x00000080 'Error'
                Case 12   'Power Save - Warning
                    tmpcolr = 12  ' 0x00000080 'Error'
                Case 13   'Paused
                    tmpcolr = 2 '0x00008000
                Case 14   'Not Ready
                    tmpcolr = 6 '0x00808000 'Disabled'
                Case 15   'Not Configured
                    tmpcolr = 2 '0x00008000
                Case 16   'Quiesced
                    tmpcolr = 2 '0x00008000
                Case 17   'Unknown
                    tmpcolr = 6 '0x00808000 'Disabled'
                Case 18   'Fully Compliant
                    tmpcolr = 2 '0x00008000
                Case 19   'Warning
                    tmpcolr = 2 '0x00008000
                Case 20   'Reserver for Dmtf
                    tmpcolr = 6 '0x00808000 'Disabled'
                Case 21   'Reserved for Vendor
                    tmpcolr = 2 '0x00008000
            End Select
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0

            ' Each instance adds seven fields separated by ";", in the order of the query, and
            ' ends with "|". Values are not escaped, so a ";" or "|" inside a description or name
            ' shifts the fields for a reader.
            tmnwmi = tmnwmi & CStr(availResult) & ";"

            cmecode = mob.GetPropertyValue("ConfigManagerErrorCode")

            ' Codes above 31 match no Case and store 0.
            Select Case (cmecode)
                '0 - This device is working properly.
                Case 0
                    tmpcolr = 2 '0x00008000
                '1 - This device is not configured correctly.
                Case 1
                    tmpcolr = 6 '0x00808000
                '2 - Windows cannot load the driver for this device.
                Case 2
                    tmpcolr = 6 '0x00808000
                '3 - The driver for this device might be corrupted, or your 
                '   system may be running low on global memory or other resources.
                Case 3
                    tmpcolr = 6 '0x00808000
                '4 - This device is not working properly. One of its drivers or 
                '   the registry might be corrupted.
                Case 4
                    tmpcolr = 6 '0x00808000
                '5 - The driver for this device needs a global resource that is 
                '   already in use by another device in the system.
                Case 5
                    tmpcolr = 6 '0x00808000
                '6 - The IRQ translator failed.
                Case 6
                    tmpcolr = 6 '0x00808000
                '7 - The driver returned failure when it was loaded.
                Case 7
                    tmpcolr = 6 '0x00808000
                '8 - Not Used.
                Case 8
                    tmpcolr = 6 '0x00808000 'Disabled'
                '9 - This device does not have valid log configuration.
                Case 9
                    tmpcolr = 6 '0x00808000
                '10 - The device drivers could not be installed. Either they are 
                '   not compatible with Windows 98 or Windows NT, or they are 
                '   corrupted.
                Case 10
                    tmpcolr = 6 '0x00808000
                '11 - Not used.
                Case 11
                    tmpcolr = 12 '0x00000080 'Error'
                '12 - This device cannot find enough free resources that it can 
                '   use. If you want to use this device, you will need to disable 
                '   one of the other devices on this system.
                Case 12
                    tmpcolr = 6 '0x00808000 'Disabled'

                '13 - Windows cannot identify all of the resources that this 
                '   device uses.
                Case 13
                    tmpcolr = 6 '0x00808000
                '14 - Windows cannot use this device because it is not prepared for 
                '   reconfiguration.
                Case 14
                    tmpcolr = 6 '0x00808000 'Disabled'
                '15 - This device is causing a resource conflict.
                Case 15
                    tmpcolr = 12  '0x00000080 'Error'
                '16 - Windows cannot identify all the resources this device uses.
                Case 16
                    tmpcolr = 6 '0x00808000 'Disabled'
                '17 - This device is requesting a reserved resource.
                Case 17
                    tmpcolr = 6 '0x00808000 'Disabled'
                '18 - You need to reinstall the drivers for this device.
                Case 18
                    tmpcolr = 6 '0x00808000 'Disabled'
                '19 - Windows cannot create a complete and working logconf for 
                '   this device.
                Case 19
                    tmpcolr = 12  '0x00000080 'Error'
                '20 - Windows cannot load the VxD for this device.
                Case 20
                    tmpcolr = 12  '0x00000080 'Error'
                '21 - Windows is removing this device.
                Case 21
                    tmpcolr = 12  '0x00000080 'Error'
                '22 - Windows is disabling this device.
                Case 22
                    tmpcolr = 12  '0x00000080 'Error'
                '23 - Not currently in use.
                Case 23
                    tmpcolr = 12  '0x00000080 'Error'
                '24 - Not currently in use.
                Case 24
                    tmpcolr = 12  '0x00000080 'Error'
                '25 - Not currently in use.
                Case 25
                    tmpcolr = 6 '0x00808000 'Disabled'
                '26 - Not currently in use.
                Case 26
                    tmpcolr = 6 '0x00808000 'Disabled'
                '27 - Not currently in use.
                Case 27
                    tmpcolr = 6 '0x00808000 'Disabled'
                '28 - The drivers for this device are not installed.
                Case 28
                    tmpcolr = 12  '0x00000080 'Error'
                '29 - This device is disabled because the firmware of the device 
                '   did not give it the required resources.
                Case 29
                    tmpcolr = 12  '0x00000080 'Error'
                '30 - This device is using an IRQ resource that another device is 
                '   using.
                Case 30
                    tmpcolr = 12  '0x00000080 'Error'
                '31 - This device is not working properly because Windows cannot 
                '   load the drivers required for this device.
                Case 31
                    tmpcolr = 12  '0x00000080 'Error'
            End Select
            diaConfigManagerErrorCode(fno) = tmpcolr
            tmpcolr = 0

            tmnwmi = tmnwmi & CStr(cmecode) & ";"

            wmitext = mob.GetPropertyValue("ErrorDescription")
            ' Comparing a Nothing string with "" is True in Visual Basic, so a missing description
            ' is also written as "null".
            If wmitext = "" Then
                wmitext = "null"
            End If

            tmnwmi = tmnwmi & wmitext & ";"
            ' wmitext is cleared so a failed Status read leaves it empty and writes "null" rather
            ' than repeating the error description.
            wmitext = ""
            lasterrc = mob.GetPropertyValue("LastErrorCode")

            tmnwmi = tmnwmi & CStr(lasterrc) & ";"
            'status 
            wmitext = mob.GetPropertyValue("Status")
            tmpstatus = wmitext

            ' If Status is null, ToLower fails and the whole Select is skipped. diastatus then
            ' receives 0.
            Select Case tmpstatus.ToLower

                'OK
                Case "ok"
                    tmpcolr = 2 '0x00008000

                'Error
                Case "error"
                    tmpcolr = 12  '0x00000080 'Error'

                'Degraded
                Case "degraded"
                    tmpcolr = 12  '0x00000080 'Error'

                'Unknown
                Case "unknown"
                    tmpcolr = 2 '0x00008000

                'Pred Fail
                Case "pred fail"
                    tmpcolr = 12  '0x00000080 'Error'
                'Starting
                Case "starting"
                    tmpcolr = 2 '0x00008000
                'Stopping
                Case "stopping"
                    tmpcolr = 6 '0x00808000 'Disabled'
                'Service
                Case "service"
                    tmpcolr = 2 '0x00008000

                'Stressed
                Case "stressed"
                    tmpcolr = 12  '0x00000080 'Error'

                'NonRecover
                Case "nonrecover"
                    tmpcolr = 12  '0x00000080 'Error'

                'No Contact
                Case "no contact"
                    tmpcolr = 6 '0x00808000 'Disabled'

                'Lost Comm
                Case "lost comm"
                    tmpcolr = 6 '0x00808000 'Disabled'

            End Select
            diastatus(fno) = tmpcolr
            tmpcolr = 0

            ' wmitext still holds the Status text here, so an empty status is written as "null".
            If wmitext = "" Then
                wmitext = "null"
            End If

            tmnwmi = tmnwmi & wmitext & ";"
            wmitext = ""

            statusinfo = mob.GetPropertyValue("StatusInfo")

            Select Case (statusinfo)
                Case 1    'Other
                    tmpcolr = 2 '0x00008000
                Case 2    'Unknown
                    tmpcolr = 2 '0x00008000

                Case 3    'Enabled
                    tmpcolr = 2 '0x00008000
                Case 4    'Disabled
                    tmpcolr = 6 '0x00808000 'Disabled'
                Case 5    'Not Applicable
                    tmpcolr = 2 '0x00008000
            End Select
            diaStatusInfo(fno) = tmpcolr
            tmpcolr = 0
            ' This reset means an unmatched Availability on the next instance stores 0 instead of
            ' this instance's StatusInfo index.
            tmpcolr = 0 '0x00000000

            tmnwmi = tmnwmi & CStr(statusinfo) & ";"
            wmitext = ""
            wmitext = mob.GetPropertyValue("Name")
            If wmitext = "" Then
                wmitext = "null"
            End If

            tmnwmi = tmnwmi & wmitext & "|"

            wmitext = ""

            fno = fno + 1
            mob.Dispose()
        Next
        queryCollectiona.Dispose()
        prober.Dispose()

        ' The header number is the index of the last instance, one less than the count. No
        ' instances gives -1.
        fno = fno - 1

        ' For example, one battery with Availability 2, code 0, no description, LastErrorCode 0,
        ' Status "OK", StatusInfo 3 and Name "B" gives "BATTERY \0;2;0;null;0;OK;3;B|".
        sen_diag = "BATTERY \" & fno & ";" & tmnwmi

    End Sub

    ''' <summary>
    ''' Reads every Win32_DMAChannel instance. Only diastatus is filled, so the other dia arrays
    ''' keep values from an earlier probe.
    ''' </summary>
    Private Sub probe_dma()
        sntem = 0

        fno = 0
        sen_diag = ""

        Dim wmitext As String = ""
        tmnwmi = ""
        tglwmi = ""
        Dim msProber As New System.Management.ManagementScope(wmprobe)

        msProber.Connect()

        Dim prober As System.Management.ManagementObjectSearcher = New System.Management.ManagementObjectSearcher(msProber.Path.ToString(), "Select Status, Name From Win32_DMAChannel")
        Dim queryCollectiona As System.Management.ManagementObjectCollection = prober.[Get]()
        Dim mob As ManagementObject
        ' Each instance adds "status;name|" to tmnwmi.
        For Each mob In queryCollectiona

            On Error Resume Next

            'status 
            wmitext = CStr(mob.GetPropertyValue("Status"))
            tmpstatus = wmitext
            tmpstatus = tmpstatus.ToLower
            ' An unmatched or unreadable status leaves tmpcolr at 0, so diastatus gets 0.
            Select Case tmpstatus

                'OK
                Case "ok"
                    tmpcolr = 2 '0x00008000

                'Error
                Case "error"
                    tmpcolr = 12    '0x00000080 'Error'

                'Degraded
                Case "degraded"
                    tmpcolr = 12   '0x00000080 'Error'

                'Unknown
                Case "unknown"
                    tmpcolr = 2 '0x00008000

                'Pred Fail
                Case "pred fail"
                    tmpcolr = 12    '0x00000080 'Error'
                'Starting
                Case "starting"
                    tmpcolr = 2 '0x00008000
                'Stopping
                Case "stopping"
                    tmpcolr = 6 '0x00808000 'Disabled'
                'Service
                Case "service"
                    tmpcolr = 2 '0x00008000

                'Stressed
                Case "stressed"
                    tmpcolr = 12    '0x00000080 'Error'

                'NonRecover
                Case "nonrecover"
                    tmpcolr = 12    '0x00000080 'Error'

                'No Contact
                Case "no contact"
                    tmpcolr = 6 '0x00808000 'Disabled'

                'Lost Comm
                Case "lost comm"
                    tmpcolr = 6 '0x00808000 'Disabled'

            End Select
            ' diastatus is shared with the other probes and is overwritten from index 0. Entries
            ' past this probe's count keep older values.
            diastatus(fno) = tmpcolr
            tmpcolr = 0


            If wmitext = "" Then
                wmitext = "null"
            End If
            tmnwmi = tmnwmi & wmitext & ";"
            wmitext = ""

            wmitext = mob.GetPropertyValue("Name")
            If wmitext = "" Then
                wmitext = "null"
            End If

            tmnwmi = tmnwmi & wmitext & "|"

            wmitext = ""

            fno = fno + 1
            mob.Dispose()
        Next
        queryCollectiona.Dispose()
        prober.Dispose()

        ' As in probe_battery, the header number is the count minus one, and -1 when no channel is
        ' returned.
        fno = fno - 1

        sen_diag = "DMA \" & fno & ";" & tmnwmi

    End Sub

    ''' <summary>
    ''' Reads Win32_Bios with the same record layout, "status;name|", and the same status mapping as
    ''' probe_dma.
    ''' </summary>
    Private Sub probe_bios()
        sntem = 0

        fno = 0
        sen_diag = ""


        Dim wmitext As String = ""
        tmnwmi = ""
        tglwmi = ""
        Dim msProber As New System.Management.ManagementScope(wmprobe)

        msProber.Connect()

        Dim prober As System.Management.ManagementObjectSearcher = New System.Management.ManagementObjectSearcher(msProber.Path.ToString(), "Select Status, Name From Win32_Bios")
        Dim queryCollectiona As System.Management.ManagementObjectCollection = prober.[Get]()
        Dim mob As ManagementObject
        For Each mob In queryCollectiona

            On Error Resume Next

            'status 
            wmitext = CStr(mob.GetPropertyValue("Status"))
            tmpstatus = wmitext
            tmpstatus = tmpstatus.ToLower
            Select Case tmpstatus

                'OK
                Case "ok"
                    tmpcolr = 2 '0x00008000

                'Error
                Case "error"
                    tmpcolr = 12    '0x00000080 'Error'

                'Degraded
                Case "degraded"
                    tmpcolr = 12   '0x00000080 'Error'

                'Unknown
                Case "unknown"
                    tmpcolr = 2 '0x00008000

                'Pred Fail
                Case "pred fail"
                    tmpcolr = 12    '0x00000080 'Error'
                'Starting
                Case "starting"
                    tmpcolr = 2 '0x00008000
                'Stopping
                Case "stopping"
                    tmpcolr = 6 '0x00808000 'Disabled'
                'Service
                Case "service"
                    tmpcolr = 2 '0x00008000

                'Stressed
                Case "stressed"
                    tmpcolr = 12    '0x00000080 'Error'

                'NonRecover
                Case "nonrecover"
                    tmpcolr = 12    '0x00000080 'Error'

                'No Contact
                Case "no contact"
                    tmpcolr = 6 '0x00808000 'Disabled'

                'Lost Comm
                Case "lost comm"
                    tmpcolr = 6 '0x00808000 'Disabled'

            End Select
            ' This overwrites the diastatus entries written by an earlier battery or DMA probe,
            ' starting at index 0.
            diastatus(fno) = tmpcolr
            tmpcolr = 0


            If wmitext = "" Then
                wmitext = "null"
            End If
            tmnwmi = tmnwmi & wmitext & ";"
            wmitext = ""

            wmitext = mob.GetPropertyValue("Name")
            If wmitext = "" Then
                wmitext = "null"
            End If

            tmnwmi = tmnwmi & wmitext & "|"

            wmitext = ""

            fno = fno + 1
            mob.Dispose()
        Next
        queryCollectiona.Dispose()
        prober.Dispose()

        ' A machine normally reports a single BIOS, which gives "BIOS \0;" followed by its one
        ' record.
        fno = fno - 1
        sen_diag = "BIOS \" & fno & ";" & tmnwmi

    End Sub


End Class
