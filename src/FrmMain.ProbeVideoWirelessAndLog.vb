' Queries WMI for video controllers or network adapters, turns each device's status codes into
' numeric ratings kept in per-device arrays, and builds a semicolon-and-pipe text summary in
' sen_diag. Both probes share form-level state: fno is reset to 0, used as the array index while
' enumerating, and left holding the count minus one, which clr_ratings then uses as its upper
' bound. create_out expects a probe to have filled sen_diag, files it under the current sensor
' index and refreshes the form. save_log appends a status entry to a log file. All five members
' take no parameters and return nothing, working only through fields of the form.
Imports System.IO
Imports System.Management

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads seven properties of every Win32_VideoController instance. For each device it stores
    ''' four ratings at index fno and appends a record
    ''' "Availability;ConfigManagerErrorCode;ErrorDescription;LastErrorCode;Status;StatusInfo;Name|"
    ''' to tmnwmi.
    ''' </summary>
    Private Sub probe_video()

        Dim colwmi As ManagementObjectCollection
        Dim objwmi As ManagementObject
        Dim objsearchwmi As ManagementObjectSearcher
        Dim objenumerator As ManagementObjectCollection.ManagementObjectEnumerator
        Dim tmpwmi As String
        Dim twmi1 As Integer, twmi2 As Integer, twmi3 As Long

        ' The summary, the index and the record buffer start empty on every probe, so nothing from
        ' an earlier probe carries into this one.
        sen_diag = ""
        fno = 0

        tmnwmi = ""
        tglwmi = ""
        sntem = 0

        Dim scope As ManagementScope = New ManagementScope(wmprobe)
        ' Connect runs before On Error Resume Next is active, so a failure to reach the scope
        ' named by wmprobe raises to the caller instead of being skipped.
        scope.Connect()

        objsearchwmi = New ManagementObjectSearcher(scope.Path.ToString(), "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name From Win32_VideoController")
        colwmi = objsearchwmi.Get()
        objenumerator = colwmi.GetEnumerator

        Do While objenumerator.MoveNext
            objwmi = CType(objenumerator.Current, ManagementObject)

            ' Once this runs, an error in any later statement of the method moves on to the next
            ' statement. A property that fails to read or convert leaves its variable holding
            ' whatever it held before.
            On Error Resume Next

            ' A null property converts to 0. Codes with no Case store 0: tmpcolr is cleared after
            ' every store (Nothing before the first).
            twmi1 = objwmi.GetPropertyValue("Availability")
            ' Each listed Availability code maps to 2, 6 or 12; for example 3 stores 2, 4 stores 6
            ' and 7 stores 12.
            Select Case twmi1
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
            ' Device n's ratings go to slot n of each rating array; the raw code is written to the
            ' record separately below.
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0

            ' The raw code, not its rating, goes into the record, so Availability 3 adds "3;".
            tmnwmi = tmnwmi & CStr(twmi1) & ";"

            twmi2 = objwmi.GetPropertyValue("ConfigManagerErrorCode")
            ' Code 0 is the only ConfigManagerErrorCode rated 2; codes 11, 15, 19 to 24 and 28 to
            ' 31 rate 12, and the other codes from 1 to 31 rate 6.
            Select Case twmi2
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

            tmnwmi = tmnwmi & CStr(twmi2) & ";"


            ' A null property gives Nothing, which VB compares equal to "". Both empty and missing
            ' descriptions are therefore written as the text "null", and the record keeps its
            ' field count.
            tmpwmi = objwmi.GetPropertyValue("ErrorDescription")
            If tmpwmi = "" Then
                tmpwmi = "null"
            End If
            tmnwmi = tmnwmi & tmpwmi & ";"

            tmpwmi = ""

            ' LastErrorCode is unsigned in WMI, so twmi3 is a Long that holds every code.
            twmi3 = objwmi.GetPropertyValue("LastErrorCode")
            tmnwmi = tmnwmi & CStr(twmi3) & ";"


            ' tmpstatus keeps the raw Status. Matching uses ToLower, so "OK" and "ok" get the same
            ' rating, while the record keeps the original casing.
            tmpwmi = objwmi.GetPropertyValue("Status")
            tmpstatus = tmpwmi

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

            ' The empty check comes after the rating, so a missing Status matches no Case yet
            ' still appears in the record as "null".
            If tmpwmi = "" Then
                tmpwmi = "null"
            End If
            tmnwmi = tmnwmi & tmpwmi & ";"

            tmpwmi = ""

            twmi2 = objwmi.GetPropertyValue("StatusInfo")
            ' twmi2 is reused for StatusInfo: codes 1, 2, 3 and 5 rate 2, and code 4 rates 6.
            Select Case twmi2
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
            tmnwmi = tmnwmi & CStr(twmi2) & ";"

            tmpwmi = ""

            tmpwmi = objwmi.GetPropertyValue("Name")
            If tmpwmi = "" Then
                tmpwmi = "null"
            End If
            ' A pipe instead of a semicolon closes each device's record, so records can be split
            ' on "|" and fields on ";".
            tmnwmi = tmnwmi & tmpwmi & "|"

            tmpwmi = ""


            ' fno advances once per device, after all four ratings have been stored at its
            ' previous value.
            fno = fno + 1

            objwmi.Dispose()
        Loop


        If Not objenumerator Is Nothing Then
            objenumerator.Dispose()
        End If
        colwmi.Dispose()
        objsearchwmi.Dispose()

        ' After the loop, fno equals the device count, so subtracting one makes it the last used
        ' index. Two controllers give "VIDEO \1;" followed by two records, and none gives "VIDEO
        ' \-1;".
        fno = fno - 1

        sen_diag = "VIDEO \" & fno & ";" & tmnwmi

    End Sub

    ''' <summary>
    ''' Runs the same query and ratings as probe_video over Win32_NetworkAdapter, also reading
    ''' Description. Only adapters whose description contains "wireless" are kept.
    ''' </summary>
    Private Sub probe_wireless()
        Dim colwmi As ManagementObjectCollection
        Dim objwmi As ManagementObject
        Dim objsearchwmi As ManagementObjectSearcher
        Dim objenumerator As ManagementObjectCollection.ManagementObjectEnumerator
        Dim tmpwmi As String
        Dim twmi1 As Integer, twmi2 As Integer, twmi3 As Long, sensordiag As String

        sen_diag = ""
        fno = 0

        tmnwmi = ""
        tglwmi = ""
        sntem = 0

        Dim scope As ManagementScope = New ManagementScope(wmprobe)
        scope.Connect()

        objsearchwmi = New ManagementObjectSearcher(scope.Path.ToString(), "Select Description, Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name From Win32_NetworkAdapter")
        colwmi = objsearchwmi.Get()
        objenumerator = colwmi.GetEnumerator

        Do While objenumerator.MoveNext
            objwmi = CType(objenumerator.Current, ManagementObject)

            On Error Resume Next

            ' Description only decides whether the adapter is kept; it is not written into the
            ' record.
            wmi_desc = objwmi.GetPropertyValue("Description")

            twmi1 = objwmi.GetPropertyValue("Availability")
            Select Case twmi1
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
            ' Ratings are stored at fno, which advances only on a match. An adapter that is not
            ' kept leaves its ratings in the slot the next adapter writes over.
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0

            tmnwmi = tmnwmi & CStr(twmi1) & ";"

            twmi2 = objwmi.GetPropertyValue("ConfigManagerErrorCode")
            Select Case twmi2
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

            tmnwmi = tmnwmi & CStr(twmi2) & ";"


            tmpwmi = objwmi.GetPropertyValue("ErrorDescription")
            If tmpwmi = "" Then
                tmpwmi = "null"
            End If
            tmnwmi = tmnwmi & tmpwmi & ";"

            tmpwmi = ""

            twmi3 = objwmi.GetPropertyValue("LastErrorCode")
            tmnwmi = tmnwmi & CStr(twmi3) & ";"


            tmpwmi = objwmi.GetPropertyValue("Status")
            tmpstatus = tmpwmi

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

            If tmpwmi = "" Then
                tmpwmi = "null"
            End If
            tmnwmi = tmnwmi & tmpwmi & ";"

            tmpwmi = ""

            twmi2 = objwmi.GetPropertyValue("StatusInfo")
            Select Case twmi2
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
            tmnwmi = tmnwmi & CStr(twmi2) & ";"

            tmpwmi = ""

            tmpwmi = objwmi.GetPropertyValue("Name")
            If tmpwmi = "" Then
                tmpwmi = "null"
            End If
            tmnwmi = tmnwmi & tmpwmi & "|"


            ' LCase makes the test ignore case. InStr counts from 1 and returns 0 when the word is
            ' absent, so a position of 1 or more means a match.
            wmi_desc = LCase(wmi_desc)
            match_pos = InStr(wmi_desc, "wireless")

            If match_pos >= 1 Then

                fno = fno + 1

                ' tmnwmi is emptied after every adapter, so each kept adapter adds exactly its own
                ' record. sensordiag starts as Nothing, which VB concatenation treats as empty.
                sensordiag += tmnwmi

            End If

            ' Clearing here drops the record of an adapter that was not kept, so it is not carried
            ' into the next adapter's record.
            tmnwmi = ""
            objwmi.Dispose()
        Loop


        If Not objenumerator Is Nothing Then
            objenumerator.Dispose()
        End If
        colwmi.Dispose()
        objsearchwmi.Dispose()

        ' fno now counts kept adapters, and minus one gives the header value; one wireless adapter
        ' among five gives "WIRELESS \0;" plus one record.
        fno = fno - 1

        ' With no adapter kept, sensordiag is still Nothing, so sen_diag becomes just "WIRELESS
        ' \-1;".
        sen_diag = "WIRELESS \" & fno & ";" & sensordiag

    End Sub

    ''' <summary>
    ''' Files the latest probe's summary under sensor index no_sens and refreshes the form, so a
    ''' probe must have set sen_diag beforehand.
    ''' </summary>
    Private Sub create_out()

        ' Any exception in these steps is caught and ignored, so the remaining steps, including
        ' the label update, are skipped without notice.
        Try
            senname = sen_name(no_sens)
            sta = sen_status(no_sens)

            ' The summary is stored before gt_diag and st_tree are called.
            sen_dgnos(no_sens) = sen_diag


            gt_diag()
            st_tree()

            ' The label shows the sum of diag_warn and diag_down; 2 and 1 display "3 items".
            detc = diag_warn + diag_down

            lbldet.Text = detc & " items"

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Zeros the four rating arrays from slot 0 to fno inclusive. It depends on fno still holding
    ''' the last index a probe left, and when that is -1 the loop does nothing.
    ''' </summary>
    Private Sub clr_ratings()
        Dim iep As Integer
        For iep = 0 To fno
            diaConfigManagerErrorCode(iep) = 0
            diaAvailability(iep) = 0
            diaStatusInfo(iep) = 0
            diastatus(iep) = 0
        Next

    End Sub

    ''' <summary>
    ''' Appends four lines to pcdlog.ini under dpath: logcode, log_status, log_lmsg and the current
    ''' local date and time from Now.
    ''' </summary>
    Private Sub save_log()

        Dim logpath As String
        Dim logwriter As StreamWriter

        logpath = dpath + "\pcdlog.ini"  'the file you are saving to
        ' Errors opening or writing the file are caught and ignored, so a failed save reports
        ' nothing.
        Try
            ' The True argument opens the file for appending, so each call adds one four-line
            ' entry after the earlier ones, and a missing file is created.
            logwriter = My.Computer.FileSystem.OpenTextFileWriter(logpath, True)

            logwriter.WriteLine(logcode)
            logwriter.WriteLine(log_status)
            logwriter.WriteLine(log_lmsg)
            logwriter.WriteLine(Now)
            logwriter.Close()

        Catch ex As Exception

        End Try

    End Sub

End Class
