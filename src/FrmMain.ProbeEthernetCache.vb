' Queries WMI through the scope in wmprobe for two device classes, network adapters and cache
' memory. Each returned instance becomes a semicolon-separated text record plus three colour
' codes. Both probes share form-level state. They reset sen_diag, fno and tmnwmi, write per-device
' colour codes into the dia arrays at index fno, and end by storing a header and the joined
' records in sen_diag. The ethernet probe keeps only adapters that pass a type and vendor match,
' while the cache probe keeps every instance. Each call overwrites sen_diag, so a caller must read
' it before running either probe again.
Imports System.Management

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds sen_diag as "ETHERNET \" followed by the number of kept adapters minus one, then
    ''' their records. Each record is
    ''' Availability;ConfigManagerErrorCode;ErrorDescription;LastErrorCode;Status;StatusInfo;Name
    ''' and ends with "|".
    ''' </summary>
    Private Sub probe_ethernet()
        Dim tmptxt As String
        Dim lasterrcode As Long, tmpx, tmpy, t1 As Integer
        Dim matchedrecs As String
        Dim keepadapter As Boolean
        ' These resets make each call start from empty output and from index 0 in the dia arrays;
        ' tglwmi and sntem are cleared here but not read by this method.
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        ' Get a list of network devices for WMI URL  
        Dim objsearcher As ManagementObjectSearcher
        Dim objcollection As ManagementObjectCollection
        Dim objenum As ManagementObjectCollection.ManagementObjectEnumerator
        Dim objitem As ManagementObject
        ' Connect and the query run before any error handler is set, so a failure to reach the WMI
        ' namespace in wmprobe propagates to the caller.
        Dim objscope As ManagementScope = New ManagementScope(wmprobe)
        objscope.Connect()
        objsearcher = New ManagementObjectSearcher(objscope.Path.ToString(), "Select AdapterType, Name, Manufacturer, Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo From Win32_NetworkAdapter")
        objcollection = objsearcher.Get()
        objenum = objcollection.GetEnumerator()
        Do While objenum.MoveNext
            objitem = objenum.Current
            ' From here until the method exits, a run-time error on any line skips to the next
            ' line. A failed property read therefore leaves its target variable holding its
            ' previous value instead of stopping the scan.
            On Error Resume Next
            ' Cleared for each adapter so a previous adapter's match never carries over.
            keepadapter = False
            ' A null AdapterType makes ToString fail; under the handler above, tmptxt then keeps
            ' its earlier value, which is empty after the reset at the end of the previous record.
            tmptxt = objitem.GetPropertyValue("AdapterType").ToString()
            On Error Resume Next
            wmi_name = CStr(objitem.GetPropertyValue("Name"))
            wmi_maker = CStr(objitem.GetPropertyValue("Manufacturer"))
            ' Every InStr test here is case-sensitive; only an adapter type containing "Ethernet"
            ' is considered for keeping at all.
            match_pos = InStr(tmptxt, "Ethernet", CompareMethod.Binary)
            If match_pos >= 1 Then
                ' An Intel name counts only when the manufacturer is not exactly "Microsoft",
                ' while an AMD name counts whatever the manufacturer. Example: an Ethernet adapter
                ' with maker "Microsoft" and "Intel" in its name is dropped, but the same adapter
                ' with "AMD" in its name is kept.
                If wmi_maker <> "Microsoft" Then
                    match_pos = InStr(wmi_name, "Intel", CompareMethod.Binary)
                    If match_pos >= 1 Then
                        keepadapter = True
                    End If
                End If
                match_pos = InStr(wmi_name, "AMD", CompareMethod.Binary)
                If match_pos >= 1 Then
                    keepadapter = True
                End If
            End If
            ' A null property converts to 0 through CType, which matches no case below.
            tmpx = CType(objitem.GetPropertyValue("Availability"), Integer)
            ' Values outside the listed cases assign nothing, so tmpcolr keeps its current value,
            ' which is 0 after the reset that follows each store.
            Select Case tmpx
                Case 1
                    tmpcolr = 2 ' green
                Case 2
                    tmpcolr = 2 ' green
                Case 3
                    tmpcolr = 2 ' green
                Case 4
                    tmpcolr = 6 ' yellow
                Case 5
                    tmpcolr = 2 ' green
                Case 6
                    tmpcolr = 2 ' green
                Case 7
                    tmpcolr = 12 ' red
                Case 8
                    tmpcolr = 6 ' yellow
                Case 9
                    tmpcolr = 6 ' yellow
                Case 10
                    tmpcolr = 12 ' red
                Case 11
                    tmpcolr = 12 'red
                Case 12
                    tmpcolr = 12 ' red
                Case 13
                    tmpcolr = 2 ' green
                Case 14
                    tmpcolr = 6 ' yellow
                Case 15
                    tmpcolr = 2 ' green
                Case 16
                    tmpcolr = 2 ' green
                Case 17
                    tmpcolr = 6 ' yellow
                Case 18
                    tmpcolr = 2 ' green
                Case 19
                    tmpcolr = 2 ' green
                Case 20
                    tmpcolr = 6 ' yellow
                Case 21
                    tmpcolr = 2 ' green
            End Select
            ' The colour is written at fno for every adapter, but fno advances only for kept ones.
            ' A dropped adapter's colours are therefore overwritten by the next adapter's.
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0
            ' The raw numeric code, not the colour, goes into the text record.
            tmnwmi += CType(tmpx, String) + ";"
            tmpy = CType(objitem.GetPropertyValue("ConfigManagerErrorCode"), Integer)
            Select Case tmpy
                Case 0
                    tmpcolr = 2 ' green
                Case 1
                    tmpcolr = 6 ' yellow
                Case 2
                    tmpcolr = 6 ' yellow
                Case 3
                    tmpcolr = 6 ' yellow
                Case 4
                    tmpcolr = 6 ' yellow
                Case 5
                    tmpcolr = 6 ' yellow
                Case 6
                    tmpcolr = 6 ' yellow
                Case 7
                    tmpcolr = 6 ' yellow
                Case 8
                    tmpcolr = 6 ' yellow
                Case 9
                    tmpcolr = 6 ' yellow
                Case 10
                    tmpcolr = 6 ' yellow
                Case 11
                    tmpcolr = 12 ' red
                Case 12
                    tmpcolr = 6 ' yellow
                Case 13
                    tmpcolr = 6 ' yellow
                Case 14
                    tmpcolr = 6 ' yellow
                Case 15
                    tmpcolr = 12 ' red
                Case 16
                    tmpcolr = 6 ' yellow
                Case 17
                    tmpcolr = 6 ' yellow
                Case 18
                    tmpcolr = 6 ' yellow
                Case 19
                    tmpcolr = 12 ' red
                Case 20
                    tmpcolr = 12 ' red
                Case 21
                    tmpcolr = 12 ' red
                Case 22
                    tmpcolr = 12 ' red
                Case 23
                    tmpcolr = 12 ' red
                Case 24
                    tmpcolr = 12 ' red
                Case 25
                    tmpcolr = 6 ' yellow
                Case 26
                    tmpcolr = 6 ' yellow
                Case 27
                    tmpcolr = 6 ' yellow
                Case 28
                    tmpcolr = 12 ' red
                Case 29
                    tmpcolr = 12 ' red
                Case 30
                    tmpcolr = 12 ' red
                Case 31
                    tmpcolr = 12 ' red
            End Select

            diaConfigManagerErrorCode(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi += CType(tmpy, String) + ";"
            tmptxt = CType(objitem.GetPropertyValue("ErrorDescription"), String)
            ' A null or empty description is written as the word null, so every record keeps the
            ' same field count.
            If tmptxt = "" Then tmptxt = "null"
            tmnwmi += tmptxt + ";"
            tmptxt = ""
            lasterrcode = CType(objitem.GetPropertyValue("LastErrorCode"), Long)
            tmnwmi += CType(lasterrcode, String) + ";"
            tmptxt = CType(objitem.GetPropertyValue("Status"), String)
            tmpstatus = tmptxt
            ' Matching is done on the lower-cased text, so "OK" and "ok" both hit the first case;
            ' a status outside the list leaves tmpcolr at 0.
            Select Case tmpstatus.ToLower
                Case "ok"
                    tmpcolr = 2 ' GREEN
                Case "error"
                    tmpcolr = 12 'red
                Case "degraded"
                    tmpcolr = 12 'red
                Case "unknown"
                    tmpcolr = 2 'green
                Case "pred fail"
                    tmpcolr = 12 'red
                Case "starting"
                    tmpcolr = 2 ' green
                Case "stopping"
                    tmpcolr = 6 'yellow
                Case "service"
                    tmpcolr = 2 ' green
                Case "stressed"
                    tmpcolr = 12 ' red
                Case "nonrecover"
                    tmpcolr = 12 ' red
                Case "no contact"
                    tmpcolr = 6 ' yellow
                Case "lost comm"
                    tmpcolr = 6 ' yellow
            End Select
            diastatus(fno) = tmpcolr
            tmpcolr = 0
            ' The null replacement comes after the colour lookup, so an empty status is written as
            ' null but still gets no colour.
            If tmptxt = "" Then tmptxt = "null"
            tmnwmi += tmptxt + ";"
            tmptxt = ""
            ' Only StatusInfo values 1 to 5 map to a colour; any other value, including 0 from a
            ' null property, stores 0.
            t1 = CType(objitem.GetPropertyValue("StatusInfo"), Integer)
            Select Case t1
                Case 1
                    tmpcolr = 2 ' green
                Case 2
                    tmpcolr = 2 ' green
                Case 3
                    tmpcolr = 2 ' green
                Case 4
                    tmpcolr = 6 ' yellow
                Case 5
                    tmpcolr = 2 ' green
            End Select
            diaStatusInfo(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi += CType(t1, String) + ";"
            tmptxt = ""
            ' An empty or null name becomes a fixed placeholder so the last field is never blank.
            If wmi_name = "" Then wmi_name = "No name found"
            ' The "|" ends the record and separates adapters in the joined output.
            tmnwmi += wmi_name + "|"
            tmptxt = ""
            ' Only matching adapters are appended to matchedrecs and advance fno.
            If keepadapter Then
                ' matchedrecs starts as Nothing; VB string concatenation treats it as empty, so
                ' the first kept record becomes its whole value.
                matchedrecs += tmnwmi
                fno = fno + 1
            End If
            ' tmnwmi is cleared after every adapter so a dropped adapter's fields never leak into
            ' the next kept record.
            tmnwmi = ""
            ' Each ManagementObject is disposed once its fields are copied into strings; the
            ' enumerator, collection and searcher are released after the loop.
            objitem.Dispose()
        Loop
        If (Not objenum Is Nothing) Then
            objenum.Dispose()
        End If
        objcollection.Dispose()
        objsearcher.Dispose()
        ' The header number is the count minus one, which is the index of the last kept adapter.
        ' Example: two kept adapters leave fno at 2, giving "ETHERNET \1;" followed by both
        ' records. No kept adapters give "ETHERNET \-1;" with nothing after it.
        fno = fno - 1
        sen_diag = "ETHERNET \" + CType(fno, String) + ";" + matchedrecs
        Exit Sub
    End Sub

    ''' <summary>
    ''' Reads and colours the same status properties as the ethernet probe, but for every
    ''' Win32_CacheMemory instance with no filter. Name is read last, and the result in sen_diag
    ''' starts with "CMEM \".
    ''' </summary>
    Private Sub probe_cmem()
        Dim tmptxt As String
        Dim lasterrcode As Long, tmpx, tmpy, t1 As Integer
        sen_diag = ""
        fno = 0
        tmnwmi = ""
        tglwmi = ""
        sntem = 0
        ' Get a list of the cache memory devices for each WMI URL  
        Dim objsearcher As ManagementObjectSearcher
        Dim objcollection As ManagementObjectCollection
        Dim objenum As ManagementObjectCollection.ManagementObjectEnumerator
        Dim objitem As ManagementObject
        ' As above, connection and query errors are not handled here and reach the caller.
        Dim objscope As ManagementScope = New ManagementScope(wmprobe)
        objscope.Connect()
        ' Name is selected so it can close each record, where the adapter probe uses the adapter
        ' name.
        objsearcher = New ManagementObjectSearcher(objscope.Path.ToString(), "Select Availability, ConfigManagerErrorCode, ErrorDescription, LastErrorCode, Status, StatusInfo, Name  From Win32_CacheMemory")
        objcollection = objsearcher.Get()
        objenum = objcollection.GetEnumerator()
        Do While objenum.MoveNext
            objitem = objenum.Current
            ' Same skip-on-error handler as the ethernet probe, active for the rest of the method.
            On Error Resume Next
            tmpx = CType(objitem.GetPropertyValue("Availability"), Integer)
            Select Case tmpx
                Case 1
                    tmpcolr = 2 ' green
                Case 2
                    tmpcolr = 2 ' green
                Case 3
                    tmpcolr = 2 ' green
                Case 4
                    tmpcolr = 6 ' yellow
                Case 5
                    tmpcolr = 2 ' green
                Case 6
                    tmpcolr = 2 ' green
                Case 7
                    tmpcolr = 12 ' red
                Case 8
                    tmpcolr = 6 ' yellow
                Case 9
                    tmpcolr = 6 ' yellow
                Case 10
                    tmpcolr = 12 ' red
                Case 11
                    tmpcolr = 12 'red
                Case 12
                    tmpcolr = 12 ' red
                Case 13
                    tmpcolr = 2 ' green
                Case 14
                    tmpcolr = 6 ' yellow
                Case 15
                    tmpcolr = 2 ' green
                Case 16
                    tmpcolr = 2 ' green
                Case 17
                    tmpcolr = 6 ' yellow
                Case 18
                    tmpcolr = 2 ' green
                Case 19
                    tmpcolr = 2 ' green
                Case 20
                    tmpcolr = 6 ' yellow
                Case 21
                    tmpcolr = 2 ' green
            End Select
            ' Every instance gets its own slot because fno advances on each pass, so slots 0 to
            ' count minus one hold the colours.
            diaAvailability(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi += CType(tmpx, String) + ";"
            tmpy = CType(objitem.GetPropertyValue("ConfigManagerErrorCode"), Integer)
            Select Case tmpy
                Case 0
                    tmpcolr = 2 ' green
                Case 1
                    tmpcolr = 6 ' yellow
                Case 2
                    tmpcolr = 6 ' yellow
                Case 3
                    tmpcolr = 6 ' yellow
                Case 4
                    tmpcolr = 6 ' yellow
                Case 5
                    tmpcolr = 6 ' yellow
                Case 6
                    tmpcolr = 6 ' yellow
                Case 7
                    tmpcolr = 6 ' yellow
                Case 8
                    tmpcolr = 6 ' yellow
                Case 9
                    tmpcolr = 6 ' yellow
                Case 10
                    tmpcolr = 6 ' yellow
                Case 11
                    tmpcolr = 12 ' red
                Case 12
                    tmpcolr = 6 ' yellow
                Case 13
                    tmpcolr = 6 ' yellow
                Case 14
                    tmpcolr = 6 ' yellow
                Case 15
                    tmpcolr = 12 ' red
                Case 16
                    tmpcolr = 6 ' yellow
                Case 17
                    tmpcolr = 6 ' yellow
                Case 18
                    tmpcolr = 6 ' yellow
                Case 19
                    tmpcolr = 12 ' red
                Case 20
                    tmpcolr = 12 ' red
                Case 21
                    tmpcolr = 12 ' red
                Case 22
                    tmpcolr = 12 ' red
                Case 23
                    tmpcolr = 12 ' red
                Case 24
                    tmpcolr = 12 ' red
                Case 25
                    tmpcolr = 6 ' yellow
                Case 26
                    tmpcolr = 6 ' yellow
                Case 27
                    tmpcolr = 6 ' yellow
                Case 28
                    tmpcolr = 12 ' red
                Case 29
                    tmpcolr = 12 ' red
                Case 30
                    tmpcolr = 12 ' red
                Case 31
                    tmpcolr = 12 ' red
            End Select

            diaConfigManagerErrorCode(fno) = tmpcolr
            tmpcolr = 0
            tmnwmi += CType(tmpy, String) + ";"
            ' A null or empty description is written as null to keep the field count fixed.
            tmptxt = CType(objitem.GetPropertyValue("ErrorDescription"), String)
            If tmptxt = "" Then tmptxt = "null"
            tmnwmi += tmptxt + ";"
            tmptxt = ""
            lasterrcode = CType(objitem.GetPropertyValue("LastErrorCode"), Long)
            tmnwmi += CType(lasterrcode, String) + ";"
            tmptxt = CType(objitem.GetPropertyValue("Status"), String)
            tmpstatus = tmptxt
            ' Lower-cased before matching, as in the adapter probe; unlisted statuses store 0.
            Select Case tmpstatus.ToLower
                Case "ok"
                    tmpcolr = 2 ' GREEN
                Case "error"
                    tmpcolr = 12 'red
                Case "degraded"
                    tmpcolr = 12 'red
                Case "unknown"
                    tmpcolr = 2 'green
                Case "pred fail"
                    tmpcolr = 12 'red
                Case "starting"
                    tmpcolr = 2 ' green
                Case "stopping"
                    tmpcolr = 6 'yellow
                Case "service"
                    tmpcolr = 2 ' green
                Case "stressed"
                    tmpcolr = 12 ' red
                Case "nonrecover"
                    tmpcolr = 12 ' red
                Case "no contact"
                    tmpcolr = 6 ' yellow
                Case "lost comm"
                    tmpcolr = 6 ' yellow
            End Select
            diastatus(fno) = tmpcolr
            tmpcolr = 0
            If tmptxt = "" Then tmptxt = "null"
            tmnwmi += tmptxt + ";"
            tmptxt = ""
            t1 = CType(objitem.GetPropertyValue("StatusInfo"), Integer)
            Select Case t1
                Case 1
                    tmpcolr = 2 ' green
                Case 2
                    tmpcolr = 2 ' green
                Case 3
                    tmpcolr = 2 ' green
                Case 4
                    tmpcolr = 6 ' yellow
                Case 5
                    tmpcolr = 2 ' green
            End Select
            diaStatusInfo(fno) = tmpcolr
            tmpcolr = 0
            tmpcolr = 0
            tmnwmi += CType(t1, String) + ";"
            tmptxt = ""
            ' Unlike the adapter probe, an empty cache name is written as null.
            tmptxt = CType(objitem.GetPropertyValue("Name"), String)
            If tmptxt = "" Then tmptxt = "null"
            ' tmnwmi is never cleared inside this loop, so it accumulates every record and ends up
            ' holding the whole list.
            tmnwmi += tmptxt + "|"
            tmptxt = ""
            ' Counting every instance keeps fno equal to the number of records appended so far.
            fno = fno + 1
            objitem.Dispose()
        Loop
        If (Not objenum Is Nothing) Then
            objenum.Dispose()
        End If
        objcollection.Dispose()
        objsearcher.Dispose()
        fno = fno - 1
        ' Example: three cache instances leave fno at 3, reduced to 2, so sen_diag becomes "CMEM
        ' \2;" followed by the three records. With no instances the header reads "CMEM \-1;".
        sen_diag = "CMEM \" + CType(fno, String) + ";" + tmnwmi
        Exit Sub
    End Sub

End Class
