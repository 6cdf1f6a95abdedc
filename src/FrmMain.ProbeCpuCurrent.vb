' Queries WMI on the scope held in wmprobe for Win32_Processor or Win32_CurrentProbe, and turns
' each returned instance into one record of the text stored in sen_diag. Each method clears the
' shared fields, connects, and reads seven properties per instance. It appends each raw value to
' tmnwmi with ';' between fields and '|' after each instance. For Availability,
' ConfigManagerErrorCode, Status and StatusInfo it also writes a code of 2, 6 or 12 into the
' matching dia array at index fno. Each call overwrites sen_diag, tmnwmi and the array slots it
' reaches, so its result must be read before the other probe runs.
Imports System.Management

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form
#Region "Probe"

    Private Sub probe_cpu()
        ''CPU''

        sen_diag = ""
        ' fno is both the instance counter and the index into the four dia arrays; starting at 0
        ' puts the first instance in slot 0, and clearing tmnwmi stops an earlier probe's records
        ' from prefixing this one.
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0

        Dim wmiscope As ManagementScope
        wmiscope = New ManagementScope(wmprobe)
        ' Connect and searcher.Get below run before the error handler in the loop is set, so a
        ' failure here goes to the caller with sen_diag left empty.
        wmiscope.Connect()

        ' Wadah sementara untuk melihat setiap nilai yang
        ' dikembalikan dari kueri Win32_Processor.
        Dim wmiobj As ManagementObject
        ' Wadah sementara untuk iterasi objek ManagementObjectSearcher.
        Dim searcher As ManagementObjectSearcher
        ' Wadah sementara untuk iterasi objek ManagementObjectCollection.
        Dim queryCollection As ManagementObjectCollection
        ' Performs the query.
        Dim myAvailability As Integer
        Dim myConfigManagerErrorCode As Integer
        Dim myLastErrorCode As Long
        Dim myStatusInfo As Integer

        Dim wmitext As String

        ' The seven selected properties are read back by name below, in the same order they are
        ' written into each record.
        searcher = New ManagementObjectSearcher(wmiscope.Path.ToString(),
            "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name  From Win32_Processor")
        queryCollection = searcher.Get()

        ' With no matching instances the loop body never runs, fno stays 0 and becomes -1 below,
        ' and sen_diag holds only the header.
        For Each wmiobj In queryCollection
            ' Once executed, On Error Resume Next covers the rest of the procedure, so from the
            ' first instance on, a failing read, conversion or array store is passed over and the
            ' next statement runs.
            On Error Resume Next
            ' A property that WMI returns as Nothing converts to 0 here, and 0 matches no
            ' Availability case.
            myAvailability = wmiobj.GetPropertyValue("Availability")
            ' Only 2, 6 and 12 appear in the four code tables. A code with no matching case leaves
            ' tmpcolr at 0, as it is reset after every store.
            Select Case myAvailability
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

            ' The raw number goes into the record, not the mapped code; for example Availability 3
            ' appends '3;' while slot fno gets 2.
            tmnwmi = tmnwmi & myAvailability & ";"
            myConfigManagerErrorCode = wmiobj.GetPropertyValue("ConfigManagerErrorCode")

            ' Here 0 is the only value mapped to 2, so a missing value read as 0 also gives 2.
            Select Case myConfigManagerErrorCode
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

            tmnwmi = tmnwmi & myConfigManagerErrorCode & ";"
            wmitext = wmiobj.GetPropertyValue("ErrorDescription")

            ' Nothing compares equal to "" in Visual Basic, so an empty or absent ErrorDescription
            ' is written as the text null and the record keeps all seven fields.
            If wmitext = "" Then wmitext = "null"
            tmnwmi = tmnwmi & wmitext & ";"
            wmitext = ""
            ' LastErrorCode goes into the record as a number only, with no code table and no array
            ' slot.
            myLastErrorCode = wmiobj.GetPropertyValue("LastErrorCode")
            tmnwmi = tmnwmi & myLastErrorCode & ";"
            ' wmitext is reused to hold the Status text, which is both colour-coded and
            ' written into the record.
            wmitext = wmiobj.GetPropertyValue("Status")
            tmpstatus = wmitext

            ' Lower-casing makes the match case-insensitive, so 'OK' or 'Pred Fail' hit their
            ' cases; any other text leaves tmpcolr at 0 for the store below.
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

            ' The Status text is written as WMI returned it, not in its lower-cased form.
            If wmitext = "" Then wmitext = "null"
            tmnwmi = tmnwmi & wmitext & ";"
            wmitext = ""
            myStatusInfo = wmiobj.GetPropertyValue("StatusInfo")
            ' Only 1 to 5 are mapped here, with 4 as the one value given 6; 0 or anything above 5
            ' stores 0.
            Select Case myStatusInfo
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
            ' vbBlack is 0 in Visual Basic, so tmpcolr still enters the next instance's
            ' Availability lookup at 0.
            tmpcolr = vbBlack
            tmnwmi = tmnwmi & myStatusInfo & ";"
            wmitext = ""
            wmitext = wmiobj.GetPropertyValue("Name")
            If wmitext = "" Then wmitext = "null"
            ' The '|' after Name closes the record, so sen_diag splits on '|' into instances and
            ' each instance on ';' into its seven fields.
            tmnwmi = tmnwmi & wmitext & "|"
            wmitext = ""
            ' Incrementing only after all four stores keeps every array write of one instance at
            ' the same index.
            fno = fno + 1
            wmiobj.Dispose()
        Next wmiobj
        queryCollection.Dispose()
        searcher.Dispose()

        ' After the loop fno equals the number of instances, so subtracting 1 leaves the last
        ' index: one processor gives 0, two give 1, none gives -1.
        fno = fno - 1

        ' For one processor with Availability 3, code 0, no error text, LastErrorCode 0, Status
        ' OK, StatusInfo 3 and Name X, this yields 'CPU \0;3;0;null;0;OK;3;X|'.
        sen_diag = "CPU \" & fno & ";" & tmnwmi
    End Sub
    ''' <summary>
    ''' Any change to a code table or to the record layout must be made here and in probe_cpu alike,
    ''' or the two outputs will no longer split the same way.
    ''' </summary>
    Private Sub probe_currentprobe()
        ''CURRENTPROBE''

        sen_diag = ""
        ' Starting again from a cleared state means running this after probe_cpu overwrites the
        ' dia array slots from 0 onward with current-probe codes.
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0

        Dim wmiscope As ManagementScope
        wmiscope = New ManagementScope(wmprobe)
        ' As above, a connection or query failure here is not covered by the handler set inside
        ' the loop and reaches the caller.
        wmiscope.Connect()

        ' Wadah sementara untuk melihat setiap nilai yang
        ' dikembalikan dari kueri Win32_CurrentProbe.
        Dim wmiobj As ManagementObject

        ' Wadah sementara untuk iterasi objek ManagementObjectSearcher.
        Dim searcher As ManagementObjectSearcher

        ' Wadah sementara untuk iterasi objek ManagementObjectCollection.
        Dim queryCollection As ManagementObjectCollection

        ' Performs the query.
        Dim myAvailability As Integer
        Dim myConfigManagerErrorCode As Integer
        Dim myLastErrorCode As Long
        Dim myStatusInfo As Integer
        Dim wmitext As String

        searcher = New ManagementObjectSearcher(wmiscope.Path.ToString(),
            "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name  From Win32_CurrentProbe")
        queryCollection = searcher.Get()

        ' On a machine that reports no current-probe devices the loop is skipped, so the handler
        ' is never set and the header alone is produced with index -1.
        For Each wmiobj In queryCollection
            On Error Resume Next
            myAvailability = wmiobj.GetPropertyValue("Availability")
            Select Case myAvailability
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
            ' The slot written is the instance's position in the query result, matching its
            ' record's position in tmnwmi.
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0

            tmnwmi = tmnwmi & myAvailability & ";"
            myConfigManagerErrorCode = wmiobj.GetPropertyValue("ConfigManagerErrorCode")

            Select Case myConfigManagerErrorCode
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

            tmnwmi = tmnwmi & myConfigManagerErrorCode & ";"
            wmitext = wmiobj.GetPropertyValue("ErrorDescription")

            If wmitext = "" Then wmitext = "null"
            tmnwmi = tmnwmi & wmitext & ";"
            wmitext = ""
            myLastErrorCode = wmiobj.GetPropertyValue("LastErrorCode")
            ' LastErrorCode is a Long here, as in probe_cpu, so its record field is written in
            ' full without an Integer narrowing.
            tmnwmi = tmnwmi & myLastErrorCode & ";"
            wmitext = wmiobj.GetPropertyValue("Status")
            tmpstatus = wmitext

            ' The lower-cased text selects the code while wmitext keeps the unchanged text for the
            ' record.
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

            If wmitext = "" Then wmitext = "null"
            tmnwmi = tmnwmi & wmitext & ";"
            wmitext = ""
            myStatusInfo = wmiobj.GetPropertyValue("StatusInfo")
            Select Case myStatusInfo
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
            ' tmpcolr leaves each instance at vbBlack, which is 0, so an unmatched Availability on
            ' the next instance still stores 0.
            tmpcolr = vbBlack
            tmnwmi = tmnwmi & myStatusInfo & ";"
            wmitext = ""
            wmitext = wmiobj.GetPropertyValue("Name")
            If wmitext = "" Then wmitext = "null"
            tmnwmi = tmnwmi & wmitext & "|"
            wmitext = ""
            fno = fno + 1
            wmiobj.Dispose()
        Next wmiobj
        queryCollection.Dispose()
        searcher.Dispose()

        ' A value of 0 here means one instance, so a consumer must add 1 to get the count and
        ' treat -1 as empty.
        fno = fno - 1

        ' Two probes, for example, give 'CURRENTPROBE \1;' followed by two records, each of seven
        ' fields ending in '|'.
        sen_diag = "CURRENTPROBE \" & fno & ";" & tmnwmi
    End Sub

#End Region

End Class
