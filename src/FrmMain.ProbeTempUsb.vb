' Queries WMI for temperature-probe and USB-hub instances and turns each instance into two
' outputs. The first is a grade of 2, 6 or 12 for Availability, ConfigManagerErrorCode, Status and
' StatusInfo, stored in the dia arrays at index fno. The second is one text record appended to
' tmnwmi. Both routines share the form's fields (sen_diag, fno, tmnwmi, tmpcolr, tmpstatus) and
' clear them on entry, so one must finish before the other starts. Each ends by putting a class
' tag, the last index and the records into sen_diag; a caller must copy that string before running
' the other routine.
Option Strict Off
Option Explicit On

Partial Public Class FrmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects one record per Win32_TemperatureProbe instance, with the fields in the order they
    ''' are selected. For example, a probe with Availability 3, ConfigManagerErrorCode 0, no
    ''' ErrorDescription, LastErrorCode 0, Status "OK", StatusInfo 3 and Name "P" appends
    ''' "3;0;null;0;OK;3;P|".
    ''' </summary>
    Private Sub probe_tempprobe()
        Dim j As Long
        Dim i As Integer
        Dim tmpvar As String
        Dim oManagementScope As System.Management.ManagementScope
        Dim oManagementObjectSearch As System.Management.ManagementObjectSearcher
        Dim oManagementObjectCollection As System.Management.ManagementObjectCollection
        Dim oManagementObject As System.Management.ManagementObject


        ' Clearing the shared fields first keeps text from an earlier run of either routine out of
        ' this one. Restarting fno at 0 makes the dia arrays be overwritten from index 0.
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0



        ' wmprobe gives the namespace path for the scope. Connect and the query below run before
        ' the On Error Resume Next inside the loop has executed, so a failure here raises an error
        ' to the caller instead of being skipped.
        oManagementScope = New System.Management.ManagementScope(wmprobe)
        oManagementScope.Connect() 'make the WMI connection


        ' The searcher reuses the connected scope's path as a string.
        oManagementObjectSearch = New System.Management.ManagementObjectSearcher(oManagementScope.Path.ToString(), "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name From Win32_TemperatureProbe")
        oManagementObjectCollection = oManagementObjectSearch.Get


        ' An empty result set skips the loop, leaving tmnwmi empty and fno at 0, which the final
        ' decrement turns into -1.
        For Each oManagementObject In oManagementObjectCollection

            ' Once executed, this stays in force for the rest of the procedure. A failing property
            ' read or conversion skips only that statement, and the variable keeps the value it
            ' already held.
            On Error Resume Next
            i = oManagementObject.GetPropertyValue("Availability")
            ' A code with no Case here, such as 0 from a null property, stores 0: tmpcolr is
            ' cleared after every store (Nothing before the first).
            Select Case i
                ' Availability codes 1, 2, 3, 5, 6, 13, 15, 16, 18, 19 and 21 grade 2; codes 4, 8,
                ' 9, 14, 17 and 20 grade 6; codes 7, 10, 11 and 12 grade 12.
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
            ' fno is the instance's position in the result set, so the four dia arrays line up by
            ' index with the records in tmnwmi: entry 0 grades the first record, entry 1 the
            ' second.
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0
            ' The record keeps the raw code, and only the dia array gets the grade. For example,
            ' code 4 stores 6 in diaAvailability(fno) but writes "4;" to tmnwmi.
            tmnwmi = tmnwmi & CStr(i) & ";"


            i = oManagementObject.GetPropertyValue("ConfigManagerErrorCode")
            ' Codes 0 to 31 are graded. Only 0 gives 2; 11, 15, 19 to 24 and 28 to 31 give 12;
            ' every other code in that range gives 6, and codes outside it store 0.
            Select Case i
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
            tmnwmi = tmnwmi & CStr(i) & ";"

            ' A null and an empty ErrorDescription both become the literal "null", because VB
            ' treats Nothing as equal to "". The record therefore never has an empty field here,
            ' and the two cases look the same.
            tmpvar = oManagementObject.GetPropertyValue("ErrorDescription")
            If tmpvar = "" Then
                tmpvar = "null"
            End If
            tmnwmi = tmnwmi & tmpvar & ";"
            tmpvar = ""

            ' LastErrorCode is unsigned in WMI, so j is a Long that holds every code.
            j = oManagementObject.GetPropertyValue("LastErrorCode")
            tmnwmi = tmnwmi & CStr(j) & ";"

            ' tmpstatus is a form field, so it is left holding the last Status read. The match
            ' below is case-insensitive through ToLower, but the record keeps the original
            ' spelling, so "OK" grades 2 and is written as "OK".
            tmpvar = oManagementObject.GetPropertyValue("Status")
            tmpstatus = tmpvar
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
                ' An unmatched or null Status leaves tmpcolr at 0, and that is what diastatus gets.
                Case Else
            End Select
            diastatus(fno) = tmpcolr
            tmpcolr = 0
            If tmpvar = "" Then
                tmpvar = "null"
            End If
            tmnwmi = tmnwmi & tmpvar & ";"
            tmpvar = ""


            j = oManagementObject.GetPropertyValue("StatusInfo")
            ' Only StatusInfo 1 to 5 are graded, with 4 giving 6 and the rest 2.
            Select Case j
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
            tmnwmi = tmnwmi & CStr(j) & ";"

            tmpvar = ""
            tmpvar = oManagementObject.GetPropertyValue("Name")
            If tmpvar = "" Then
                tmpvar = "null"
            End If
            ' The pipe after Name closes the record, so tmnwmi splits on "|" into instances and
            ' each instance splits on ";" into seven fields.
            tmnwmi = tmnwmi & tmpvar & "|"

            tmpvar = ""

            ' fno advances only after all four dia entries for this instance are stored, and the
            ' object is disposed once its properties have been copied out.
            fno = fno + 1
            oManagementObject.Dispose()
        Next
        oManagementObjectCollection.Dispose()
        oManagementObjectSearch.Dispose()
        ' After the loop, fno equals the number of instances, so this step makes it the index of
        ' the last one. Three probes give "TEMPPROBE \2;" followed by three records; none gives
        ' "TEMPPROBE \-1;" with nothing after it.
        fno = fno - 1
        sen_diag = "TEMPPROBE " & "\" & CStr(fno) & ";" & tmnwmi
    End Sub

    ''' <summary>
    ''' Runs the same steps as probe_tempprobe against Win32_USBHub, with identical grading tables
    ''' and record layout. Only the class queried and the "USB" tag in sen_diag differ.
    ''' </summary>
    Private Sub probe_usb()
        Dim j As Long
        Dim i As Integer
        Dim tmpvar As String
        Dim oManagementScope As System.Management.ManagementScope
        Dim oManagementObjectSearch As System.Management.ManagementObjectSearcher
        Dim oManagementObjectCollection As System.Management.ManagementObjectCollection
        Dim oManagementObject As System.Management.ManagementObject


        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0



        ' As in probe_tempprobe, errors from Connect or the query reach the caller, because the On
        ' Error Resume Next inside the loop is not yet in force.
        oManagementScope = New System.Management.ManagementScope(wmprobe)
        oManagementScope.Connect()

        oManagementObjectSearch = New System.Management.ManagementObjectSearcher(oManagementScope.Path.ToString(), "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name From Win32_USBHub")
        oManagementObjectCollection = oManagementObjectSearch.Get


        For Each oManagementObject In oManagementObjectCollection

            ' From here, a failed read leaves i or j holding the previous field's value. For
            ' example, if ConfigManagerErrorCode cannot be read, i still holds the Availability
            ' code, which is then graded and written in its place.
            On Error Resume Next
            i = oManagementObject.GetPropertyValue("Availability")
            Select Case i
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
            ' The dia arrays are overwritten from index 0 here, so after this routine runs they
            ' describe USB hubs rather than temperature probes.
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi = tmnwmi & CStr(i) & ";"


            i = oManagementObject.GetPropertyValue("ConfigManagerErrorCode")
            Select Case i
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
            tmnwmi = tmnwmi & CStr(i) & ";"

            tmpvar = oManagementObject.GetPropertyValue("ErrorDescription")
            If tmpvar = "" Then
                tmpvar = "null"
            End If
            tmnwmi = tmnwmi & tmpvar & ";"
            tmpvar = ""

            j = oManagementObject.GetPropertyValue("LastErrorCode")
            tmnwmi = tmnwmi & CStr(j) & ";"

            tmpvar = oManagementObject.GetPropertyValue("Status")
            tmpstatus = tmpvar
            ' The grading is the same case-insensitive ToLower match, and afterwards tmpstatus
            ' holds the last hub's Status.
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
                Case Else
            End Select
            diastatus(fno) = tmpcolr
            tmpcolr = 0
            If tmpvar = "" Then
                tmpvar = "null"
            End If
            tmnwmi = tmnwmi & tmpvar & ";"
            tmpvar = ""

            j = oManagementObject.GetPropertyValue("StatusInfo")
            Select Case j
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
            tmnwmi = tmnwmi & CStr(j) & ";"

            tmpvar = ""
            tmpvar = oManagementObject.GetPropertyValue("Name")
            If tmpvar = "" Then
                tmpvar = "null"
            End If
            tmnwmi = tmnwmi & tmpvar & "|"

            tmpvar = ""

            fno = fno + 1
            oManagementObject.Dispose()
        Next
        oManagementObjectCollection.Dispose()
        oManagementObjectSearch.Dispose()
        fno = fno - 1
        ' The header reads "USB \" plus the last index. For example, two hubs give "USB \1;"
        ' followed by two "|"-terminated records.
        sen_diag = "USB " & "\" & CStr(fno) & ";" & tmnwmi
    End Sub
End Class
