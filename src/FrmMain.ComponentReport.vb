' Parses one device-class report string into the form-level arrays lb1 to lb7, resets the report's
' labels, images and buttons, and rates each device's health. stdiag takes the class name before
' "\" and a count before the first ";", then picks a record layout from the class and reads count
' + 1 records. Records are either seven fields or a status plus a name. Each record is rated by
' rate_device or rate_status on a shared scale of 2, 1 and 10, from mildest to worst. dststatus
' then receives the class, that rating and the record index.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Expects text shaped like class\count;record;record where each record ends in "|". The count
    ''' is the last record index, not a record total, so "1" reads two records. The arrays are
    ''' redimensioned to hold indexes 0 to 40.
    ''' </summary>
    Private Sub stdiag(ByVal tmpin_main As String)
        ' Parsing continues past any statement that raises, such as a Mid call given a negative
        ' length when a separator is absent.
        On Error Resume Next
        ' Redimensioning discards the previous report's entries, so a report with fewer devices
        ' leaves no values behind from the last one.
        ReDim lb1(40)
        ReDim lb2(40)
        ReDim lb3(40)
        ReDim lb4(40)
        ReDim lb5(40)
        ReDim lb6(40)
        ReDim lb7(40)

        Label1140.Text = ""
        Label1141.Text = ""
        Label1142.Text = ""
        Label1143.Text = ""
        Label1144.Text = ""
        Label1145.Text = ""

        imga1.Visible = False
        Imga2.Visible = False
        imga3.Visible = False
        imga4.Visible = False


        Panel11.BackgroundImage = My.Resources.ResourceManager.GetObject("scr_2_based")
        ' All eight buttons are set back to image 3 of ImageListdiag before any record is read.
        ImageButton0.Image = ImageListdiag.Images(3)
        ImageButton1.Image = ImageListdiag.Images(3)
        ImageButton2.Image = ImageListdiag.Images(3)
        ImageButton3.Image = ImageListdiag.Images(3)
        ImageButton4.Image = ImageListdiag.Images(3)
        ImageButton5.Image = ImageListdiag.Images(3)
        ImageButton6.Image = ImageListdiag.Images(3)
        ImageButton7.Image = ImageListdiag.Images(3)

        Dim tmpd As String
        Dim seppos, dn As Integer
        Dim curdev As String
        Label1.Text = ""
        ' Everything before the first "\" is the device class, trimmed. It selects the layout
        ' below and is passed on to the rating and dststatus calls.
        seppos = InStr(tmpin_main, "\")
        tmpd = Mid(tmpin_main, 1, seppos - 1)
        tmpd = tmpd.Trim()
        curdev = tmpd
        label1132.Text = tmpd
        ' The rest, trimmed, starts with the record count. Val turns that text into a number, and
        ' text that is not numeric reads as 0, which still reads one record.
        tmpin_main = Mid(tmpin_main, seppos + 1)
        tmpin_main = tmpin_main.Trim()
        seppos = InStr(tmpin_main, ";")
        tmpd = Mid(tmpin_main, 1, seppos - 1)
        tmpin_main = Mid(tmpin_main, seppos + 1)
        dn = Val(tmpd)
        Dim reclayout As Integer
        ' reclayout picks the record layout: 6 means seven fields per device, 1 means status and a
        ' trailing field only. A class not listed leaves reclayout at 0, so no records are read.
        Select Case curdev
            Case "CMEM"
                reclayout = 6
            Case "SMBIOS"
                reclayout = 6
            Case "VOLTP"
                reclayout = 6
            Case "CPU"
                reclayout = 6
            Case "ETHERNET"
                reclayout = 6
            Case "1394"
                reclayout = 6
            Case "BATTERY"
                reclayout = 6
            Case "CD"
                reclayout = 6
            Case "CONFLOPPY"
                reclayout = 6
            Case "CURRENTPROBE"
                reclayout = 6
            Case "FAN"
                reclayout = 6
            Case "HEATPIPE"
                reclayout = 6
            Case "VIDEO"
                reclayout = 6
            Case "USB"
                reclayout = 6
            Case "TEMPPROBE"
                reclayout = 6
            Case "SOUND"
                reclayout = 6
            Case "SERIAL"
                reclayout = 6
            Case "SCSI"
                reclayout = 6
            Case "REFR"
                reclayout = 6
            Case "POINTING"
                reclayout = 6
            Case "PCMCIA"
                reclayout = 6
            Case "PBATTERY"
                reclayout = 6
            Case "PARALLEL"
                reclayout = 6
            Case "MONITOR"
                reclayout = 6
            Case "MOTHERBOARD"
                reclayout = 6
            Case "KEYBOARD"
                reclayout = 6
            Case "INFRARED"
                reclayout = 6
            Case "IDECON"
                reclayout = 6
            Case "FIXEDDRIVE"
                reclayout = 6
            Case "WIRELESS"
                reclayout = 6

            Case "POWER"
                reclayout = 1
            Case "BIOS"
                reclayout = 1
            Case "OS"
                reclayout = 1
            Case "MEMORY"
                reclayout = 1
            Case "PCI"
                reclayout = 1
            Case "DMA"
                reclayout = 1
        End Select

        Dim errdesc, devstatus As String
        lblbut0.Text = ""
        lblbut1.Text = ""
        lblbut2.Text = ""
        lblbut3.Text = ""
        lblbut4.Text = ""
        lblbut5.Text = ""
        lblbut6.Text = ""
        lblbut7.Text = ""
        Dim av, cmc, lasterr, esi, totalstate As Integer
        If reclayout = 6 Then


            Dim i As Integer
            ' Example: "FAN\ 0;3;0;;0;OK;3;Fan 1|" gives dn = 0, so one record. It reads av = 3,
            ' cmc = 0, an empty error description, lasterr 0, status "OK", esi 3 stored as
            ' "Enabled", and lb7(0) = "Fan 1". rate_device then returns 2.
            For i = 0 To dn

                seppos = InStr(tmpin_main, ";")
                tmpd = Mid(tmpin_main, 1, seppos - 1)
                tmpin_main = Mid(tmpin_main, seppos + 1)
                av = Val(tmpd)
                Debug.Print(tmpin_main)
                ' lbno holds the current record index while lb_avail and lb_cmec run.
                lbno = i
                lb_avail(av)

                seppos = InStr(tmpin_main, ";")
                tmpd = Mid(tmpin_main, 1, seppos - 1)
                tmpin_main = Mid(tmpin_main, seppos + 1)
                cmc = Val(tmpd)
                lb_cmec(cmc)

                seppos = InStr(tmpin_main, ";")

                errdesc = Mid(tmpin_main, 1, seppos - 1)

                tmpin_main = Mid(tmpin_main, seppos + 1)


                lb3(i) = errdesc

                seppos = InStr(tmpin_main, ";")
                tmpd = Mid(tmpin_main, 1, seppos - 1)
                tmpin_main = Mid(tmpin_main, seppos + 1)
                lasterr = Val(tmpd)



                ' The raw text is stored, not the Val result held in lasterr.
                lb4(i) = tmpd


                seppos = InStr(tmpin_main, ";")

                devstatus = Mid(tmpin_main, 1, seppos - 1)

                tmpin_main = Mid(tmpin_main, seppos + 1)

                lb5(i) = devstatus

                seppos = InStr(tmpin_main, ";")
                tmpd = Mid(tmpin_main, 1, seppos - 1)
                tmpin_main = Mid(tmpin_main, seppos + 1)
                esi = Val(tmpd)


                ' esi is an Integer compared against string cases, so each case converts to a
                ' number. Values outside 1 to 5 leave lb6(i) as the redimension left it.
                Select Case esi
                    Case "1"
                        lb6(i) = "Other"
                    Case "2"
                        lb6(i) = "Unknown"
                    Case "3"
                        lb6(i) = "Enabled"
                    Case "4"
                        lb6(i) = "Disabled"
                    Case "5"
                        lb6(i) = "Not Applicable"
                End Select

                ' The name is the last field and ends at "|" rather than ";". That marks the end
                ' of a record, so the next pass starts at the following record's availability.
                seppos = InStr(tmpin_main, "|")

                tmpd = Mid(tmpin_main, 1, seppos - 1)
                tmpin_main = Mid(tmpin_main, seppos + 1)
                lb7(i) = tmpd
                ' A record is read in field order: availability, error code, error description,
                ' last error code, status, status info, then the name ending in "|". Reordering any
                ' read shifts every later field.
                totalstate = rate_device(av, cmc, errdesc, lasterr, devstatus, esi, curdev)
                ' dststatus receives the class, the rating from rate_device and the record index
                ' i.
                dststatus(curdev, totalstate, i)
            Next
        End If

        If reclayout = 1 Then
            ' Example: "BIOS\ 1;OK;Main|Degraded;Backup|" reads two records. lb5 gets "OK" and
            ' "Degraded", lb7 gets "Main" and "Backup", and rate_status rates them 2 and 10.
            For i As Integer = 0 To dn


                seppos = InStr(tmpin_main, ";")

                devstatus = Mid(tmpin_main, 1, seppos - 1)

                tmpin_main = Mid(tmpin_main, seppos + 1)

                lb5(i) = devstatus

                seppos = InStr(tmpin_main, "|")

                tmpd = Mid(tmpin_main, 1, seppos - 1)
                tmpin_main = Mid(tmpin_main, seppos + 1)
                lb7(i) = tmpd
                ' Only the status decides the rating here, because these records carry no
                ' availability, error code or status info.
                totalstate = rate_status(devstatus, curdev)
                dststatus(curdev, totalstate, i)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Turns availability, error code, status text and status info into four severities of 2, 6 or
    ''' 12 using one running variable, then maps the worst of them to a device state. ed, lec and
    ''' prname do not enter the result.
    ''' </summary>
    Private Function rate_device(ByVal avail As Integer, ByVal cmec As Integer, ByVal ed As String, ByVal lec As Integer, ByVal estatus As String, ByVal si As Integer, ByVal prname As String) As Integer


        Dim severity As Integer
        ' An availability not listed leaves severity at 0, so availsev is 0.
        Select Case avail
            Case 1

                severity = 2

            Case 2

                severity = 2

            Case 3

                severity = 2


            Case 4

                severity = 6

            Case 5

                severity = 2

            Case 6

                severity = 2

            Case 7

                severity = 12

            Case 8

                severity = 6

            Case 9

                severity = 6

            Case 10

                severity = 12

            Case 11

                severity = 12

            Case 12

                severity = 12

            Case 13

                severity = 2

            Case 14

                severity = 6

            Case 15

                severity = 2

            Case 16

                severity = 2

            Case 17

                severity = 6

            Case 18

                severity = 2

            Case 19

                severity = 2

            Case 20

                severity = 6

            Case 21

                severity = 2


        End Select

        ' availsev is 2, 6 or 12 for listed values 1 to 21, and 0 otherwise.
        Dim availsev As Integer = severity

        ' A code not listed keeps the availability severity, so codesev then equals availsev.
        Select Case cmec
            Case 0
                severity = 2

            Case 1
                severity = 6

            Case 2
                severity = 6

            Case 3
                severity = 6

            Case 4
                severity = 6

            Case 5
                severity = 6

            Case 6
                severity = 6

            Case 7
                severity = 6

            Case 8
                severity = 6

            Case 9
                severity = 6

            Case 10
                severity = 6

            Case 11
                severity = 12

            Case 12
                severity = 6

            Case 13
                severity = 6

            Case 14
                severity = 6

            Case 15
                severity = 12

            Case 16
                severity = 6

            Case 17
                severity = 6

            Case 18
                severity = 6

            Case 19
                severity = 12

            Case 20
                severity = 12

            Case 21
                severity = 12

            Case 22
                severity = 12

            Case 23
                severity = 12

            Case 24
                severity = 12

            Case 25
                severity = 6

            Case 26
                severity = 6

            Case 27
                severity = 6

            Case 28
                severity = 12

            Case 29
                severity = 12

            Case 30
                severity = 12

            Case 31
                severity = 12

        End Select
        ' Because severity carries over, an unlisted error code cannot lower the rating. For
        ' example, availability 7 gives 12, and an unlisted code leaves codesev at 12.
        Dim codesev As Integer = severity

        ' Lowercasing makes the match ignore case, so "OK" and "Pred Fail" match "ok" and "pred
        ' fail".
        estatus = estatus.ToLower()

        ' A status not listed keeps the error-code severity in statussev.
        Select Case estatus

            Case "ok"
                severity = 2

            Case "error"
                severity = 12

            Case "degraded"
                severity = 12

            Case "unknown"
                severity = 2

            Case "pred fail"
                severity = 12

            Case "starting"
                severity = 2

            Case "stopping"
                severity = 6

            Case "service"
                severity = 2

            Case "stressed"
                severity = 12

            Case "nonrecover"
                severity = 12

            Case "no contact"
                severity = 6

            Case "lost comm"
                severity = 6

        End Select

        Dim statussev As Integer = severity


        ' A state not listed keeps the status severity in infosev.
        Select Case si

            Case 1
                severity = 2

            Case 2
                severity = 2

            Case 3
                severity = 2

            Case 4
                severity = 6

            Case 5
                severity = 2

        End Select
        Dim infosev As Integer = severity
        Dim devstate As Integer

        ' The three groups of checks run from mild to worst, and later assignments overwrite
        ' earlier ones. So any severity of 12 gives 10, otherwise any 6 gives 1, otherwise any 2
        ' gives 2. devstate stays 0 only when all four severities are 0.
        If codesev = 2 Then
            devstate = 2
        End If
        If availsev = 2 Then
            devstate = 2
        End If
        If infosev = 2 Then
            devstate = 2
        End If
        If statussev = 2 Then
            devstate = 2
        End If

        If codesev = 6 Then
            devstate = 1
        End If
        If availsev = 6 Then
            devstate = 1
        End If
        If infosev = 6 Then
            devstate = 1
        End If
        If statussev = 6 Then
            devstate = 1
        End If

        ' Example: availability 3 (2), code 0 (2), status "degraded" (12) and info 3 (2) give 10.
        ' The same values with availability 8 (6) and status "ok" give 1.
        If codesev = 12 Then
            devstate = 10
        End If
        If availsev = 12 Then
            devstate = 10
        End If
        If infosev = 12 Then
            devstate = 10
        End If
        If statussev = 12 Then
            devstate = 10
        End If

        Return devstate
    End Function

    ''' <summary>
    ''' Rates a device from status alone, with the same mapping as rate_device plus "safe" as 2. A
    ''' status not listed returns 0.
    ''' </summary>
    Private Function rate_status(ByVal estatus As String, ByVal prname As String) As Integer

        Dim severity As Integer

        ' Lowercasing lets the text match regardless of case.
        estatus = estatus.ToLower()

        Select Case estatus
            Case "safe"
                severity = 2

            Case "ok"
                severity = 2

            Case "error"
                severity = 12

            Case "degraded"
                severity = 12

            Case "unknown"
                severity = 2

            Case "pred fail"
                severity = 12

            Case "starting"
                severity = 2

            Case "stopping"
                severity = 6

            Case "service"
                severity = 2

            Case "stressed"
                severity = 12

            Case "nonrecover"
                severity = 12

            Case "no contact"
                severity = 6

            Case "lost comm"
                severity = 6

        End Select
        Dim statussev As Integer = severity

        Dim devstate As Integer

        ' The severities 2, 6 and 12 become states 2, 1 and 10, the same scale rate_device uses,
        ' so dststatus can take a result from either function.
        If statussev = 2 Then
            devstate = 2
        End If

        If statussev = 6 Then
            devstate = 1
        End If

        If statussev = 12 Then
            devstate = 10
        End If

        Return devstate
    End Function


End Class
