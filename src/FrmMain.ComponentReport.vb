Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    Private Sub stdiag(ByVal tmpin_main As String)
        ' Any runtime error skips to the next statement, so a malformed report leaves fields with
        ' their previous values instead of stopping the screen.
        On Error Resume Next
        ' ReDim without Preserve clears the previous device's entries. Indexes 0 to 40 hold 41
        ' devices.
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
        ImageButton0.Image = ImageListdiag.Images(3)
        ImageButton1.Image = ImageListdiag.Images(3)
        ImageButton2.Image = ImageListdiag.Images(3)
        ImageButton3.Image = ImageListdiag.Images(3)
        ImageButton4.Image = ImageListdiag.Images(3)
        ImageButton5.Image = ImageListdiag.Images(3)
        ImageButton6.Image = ImageListdiag.Images(3)
        ImageButton7.Image = ImageListdiag.Images(3)

        Dim tmpd As String
        Dim tmpsl, dn As Integer
        Dim curdev As String
        Label1.Text = ""
        ' The header is "name\count;". The class name ends at the first backslash and the count
        ' ends at the first semicolon.
        tmpsl = InStr(tmpin_main, "\")
        tmpd = Mid(tmpin_main, 1, tmpsl - 1)
        tmpd = tmpd.Trim()
        curdev = tmpd
        label1132.Text = tmpd
        tmpin_main = Mid(tmpin_main, tmpsl + 1)
        tmpin_main = tmpin_main.Trim()
        tmpsl = InStr(tmpin_main, ";")
        tmpd = Mid(tmpin_main, 1, tmpsl - 1)
        tmpin_main = Mid(tmpin_main, tmpsl + 1)
        ' Val gives 0 for non-numeric text, so a bad count still reads one record.
        dn = Val(tmpd)
        Dim xx As Integer
        ' xx picks the record layout: 6 means seven fields per device, 1 means status and a
        ' trailing field only. A class not listed leaves xx at 0, so no records are read.
        Select Case curdev
            Case "CMEM"
                xx = 6
            Case "SMBIOS"
                xx = 6
            Case "VOLTP"
                xx = 6
            Case "CPU"
                xx = 6
            Case "ETHERNET"
                xx = 6
            Case "1394"
                xx = 6
            Case "BATTERY"
                xx = 6
            Case "CD"
                xx = 6
            Case "CONFLOPPY"
                xx = 6
            Case "CURRENTPROBE"
                xx = 6
            Case "FAN"
                xx = 6
            Case "HEATPIPE"
                xx = 6
            Case "VIDEO"
                xx = 6
            Case "USB"
                xx = 6
            Case "TEMPPROBE"
                xx = 6
            Case "SOUND"
                xx = 6
            Case "SERIAL"
                xx = 6
            Case "SCSI"
                xx = 6
            Case "REFR"
                xx = 6
            Case "POINTING"
                xx = 6
            Case "PCMCIA"
                xx = 6
            Case "PBATTERY"
                xx = 6
            Case "PARALLEL"
                xx = 6
            Case "MONITOR"
                xx = 6
            Case "MOTHERBOARD"
                xx = 6
            Case "KEYBOARD"
                xx = 6
            Case "INFRARED"
                xx = 6
            Case "IDECON"
                xx = 6
            Case "FIXEDDRIVE"
                xx = 6
            Case "WIRELESS"
                xx = 6

            Case "POWER"
                xx = 1
            Case "BIOS"
                xx = 1
            Case "OS"
                xx = 1
            Case "MEMORY"
                xx = 1
            Case "PCI"
                xx = 1
            Case "DMA"
                xx = 1
        End Select

        Dim vpname, vmestat As String
        lblbut0.Text = ""
        lblbut1.Text = ""
        lblbut2.Text = ""
        lblbut3.Text = ""
        lblbut4.Text = ""
        lblbut5.Text = ""
        lblbut6.Text = ""
        lblbut7.Text = ""
        Dim av, cmc, lele, esi, totalstate As Integer
        If xx = 6 Then


            Dim i As Integer
            ' The bound is inclusive, so a count of 3 reads four records.
            For i = 0 To dn

                ' InStr returns 0 when no separator remains. Mid with length -1 then raises an
                ' error, which is skipped, and tmpd keeps its previous value.
                tmpsl = InStr(tmpin_main, ";")
                tmpd = Mid(tmpin_main, 1, tmpsl - 1)
                tmpin_main = Mid(tmpin_main, tmpsl + 1)
                av = Val(tmpd)
                Debug.Print(tmpin_main)
                ' lbno is set before lb_avail is called.
                lbno = i
                lb_avail(av)

                tmpsl = InStr(tmpin_main, ";")
                tmpd = Mid(tmpin_main, 1, tmpsl - 1)
                tmpin_main = Mid(tmpin_main, tmpsl + 1)
                cmc = Val(tmpd)
                lb_cmec(cmc)

                tmpsl = InStr(tmpin_main, ";")

                vpname = Mid(tmpin_main, 1, tmpsl - 1)

                tmpin_main = Mid(tmpin_main, tmpsl + 1)


                lb3(i) = vpname

                tmpsl = InStr(tmpin_main, ";")
                tmpd = Mid(tmpin_main, 1, tmpsl - 1)
                tmpin_main = Mid(tmpin_main, tmpsl + 1)
                lele = Val(tmpd)



                ' The raw text is stored, not the Val result held in lele.
                lb4(i) = tmpd


                tmpsl = InStr(tmpin_main, ";")

                vmestat = Mid(tmpin_main, 1, tmpsl - 1)

                tmpin_main = Mid(tmpin_main, tmpsl + 1)

                lb5(i) = vmestat

                tmpsl = InStr(tmpin_main, ";")
                tmpd = Mid(tmpin_main, 1, tmpsl - 1)
                tmpin_main = Mid(tmpin_main, tmpsl + 1)
                esi = Val(tmpd)


                ' esi is an Integer compared with string cases, so VB converts it. Values outside
                ' 1 to 5 leave lb6(i) empty from the ReDim.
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

                ' The last field ends with "|" instead of ";", which marks the end of one device's
                ' record.
                tmpsl = InStr(tmpin_main, "|")

                tmpd = Mid(tmpin_main, 1, tmpsl - 1)
                tmpin_main = Mid(tmpin_main, tmpsl + 1)
                lb7(i) = tmpd
                ' A record is read in field order: availability, error code, name, numeric field,
                ' status, state, then the field ending in "|". Reordering any read shifts every
                ' later field.
                totalstate = se6(av, cmc, vpname, lele, vmestat, esi, curdev)
                dststatus(curdev, totalstate, i)
            Next
        End If

        If xx = 1 Then
            For i As Integer = 0 To dn


                ' These classes carry only status and the field ending in "|" per device.
                tmpsl = InStr(tmpin_main, ";")

                vmestat = Mid(tmpin_main, 1, tmpsl - 1)

                tmpin_main = Mid(tmpin_main, tmpsl + 1)

                lb5(i) = vmestat

                tmpsl = InStr(tmpin_main, "|")

                tmpd = Mid(tmpin_main, 1, tmpsl - 1)
                tmpin_main = Mid(tmpin_main, tmpsl + 1)
                lb7(i) = tmpd
                totalstate = se1(vmestat, curdev)
                dststatus(curdev, totalstate, i)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Rates one device from availability, error code, status and state. Each maps to severity 2, 6
    ''' or 12, and the worst severity decides the result.
    ''' </summary>
    Private Function se6(ByVal avail As Integer, ByVal cmec As Integer, ByVal ed As String, ByVal lec As Integer, ByVal estatus As String, ByVal si As Integer, ByVal prname As String) As Integer


        Dim res1 As Integer
        ' An availability not listed leaves res1 at 0, so ses1 is 0.
        Select Case avail
            Case 1

                res1 = 2

            Case 2

                res1 = 2

            Case 3

                res1 = 2


            Case 4

                res1 = 6

            Case 5

                res1 = 2

            Case 6

                res1 = 2

            Case 7

                res1 = 12

            Case 8

                res1 = 6

            Case 9

                res1 = 6

            Case 10

                res1 = 12

            Case 11

                res1 = 12

            Case 12

                res1 = 12

            Case 13

                res1 = 2

            Case 14

                res1 = 6

            Case 15

                res1 = 2

            Case 16

                res1 = 2

            Case 17

                res1 = 6

            Case 18

                res1 = 2

            Case 19

                res1 = 2

            Case 20

                res1 = 6

            Case 21

                res1 = 2


        End Select

        Dim ses1 As Integer = res1

        ' A code not listed keeps the availability severity, so ses2 then equals ses1.
        Select Case cmec
            Case 0
                res1 = 2

            Case 1
                res1 = 6

            Case 2
                res1 = 6

            Case 3
                res1 = 6

            Case 4
                res1 = 6

            Case 5
                res1 = 6

            Case 6
                res1 = 6

            Case 7
                res1 = 6

            Case 8
                res1 = 6

            Case 9
                res1 = 6

            Case 10
                res1 = 6

            Case 11
                res1 = 12

            Case 12
                res1 = 6

            Case 13
                res1 = 6

            Case 14
                res1 = 6

            Case 15
                res1 = 12

            Case 16
                res1 = 6

            Case 17
                res1 = 6

            Case 18
                res1 = 6

            Case 19
                res1 = 12

            Case 20
                res1 = 12

            Case 21
                res1 = 12

            Case 22
                res1 = 12

            Case 23
                res1 = 12

            Case 24
                res1 = 12

            Case 25
                res1 = 6

            Case 26
                res1 = 6

            Case 27
                res1 = 6

            Case 28
                res1 = 12

            Case 29
                res1 = 12

            Case 30
                res1 = 12

            Case 31
                res1 = 12

        End Select
        Dim ses2 As Integer = res1

        ' Status matching ignores case, so "OK" and "ok" rate the same.
        estatus = estatus.ToLower()

        ' A status not listed keeps the error-code severity in ses3.
        Select Case estatus

            Case "ok"
                res1 = 2

            Case "error"
                res1 = 12

            Case "degraded"
                res1 = 12

            Case "unknown"
                res1 = 2

            Case "pred fail"
                res1 = 12

            Case "starting"
                res1 = 2

            Case "stopping"
                res1 = 6

            Case "service"
                res1 = 2

            Case "stressed"
                res1 = 12

            Case "nonrecover"
                res1 = 12

            Case "no contact"
                res1 = 6

            Case "lost comm"
                res1 = 6

        End Select

        Dim ses3 As Integer = res1


        ' A state not listed keeps the status severity in ses4.
        Select Case si

            Case 1
                res1 = 2

            Case 2
                res1 = 2

            Case 3
                res1 = 2

            Case 4
                res1 = 6

            Case 5
                res1 = 2

        End Select
        Dim ses4 As Integer = res1
        Dim esffinal As Integer

        ' The checks run from mildest to worst so a later match overwrites an earlier one. The
        ' result is 10 if any severity is 12, else 1 if any is 6, else 2 if any is 2, else 0.
        ' Example: availability 3 (2), error 0 (2), "degraded" (12), state 3 (2) gives 10.
        If ses2 = 2 Then
            esffinal = 2
        End If
        If ses1 = 2 Then
            esffinal = 2
        End If
        If ses4 = 2 Then
            esffinal = 2
        End If
        If ses3 = 2 Then
            esffinal = 2
        End If

        If ses2 = 6 Then
            esffinal = 1
        End If
        If ses1 = 6 Then
            esffinal = 1
        End If
        If ses4 = 6 Then
            esffinal = 1
        End If
        If ses3 = 6 Then
            esffinal = 1
        End If

        If ses2 = 12 Then
            esffinal = 10
        End If
        If ses1 = 12 Then
            esffinal = 10
        End If
        If ses4 = 12 Then
            esffinal = 10
        End If
        If ses3 = 12 Then
            esffinal = 10
        End If

        Return esffinal
    End Function

    ''' <summary>
    ''' Rates a device from status alone, with the same mapping as se6 plus "safe" as 2. A status
    ''' not listed returns 0.
    ''' </summary>
    Private Function se1(ByVal estatus As String, ByVal prname As String) As Integer

        Dim res1 As Integer

        ' Matching ignores case here too.
        estatus = estatus.ToLower()

        Select Case estatus
            Case "safe"
                res1 = 2

            Case "ok"
                res1 = 2

            Case "error"
                res1 = 12

            Case "degraded"
                res1 = 12

            Case "unknown"
                res1 = 2

            Case "pred fail"
                res1 = 12

            Case "starting"
                res1 = 2

            Case "stopping"
                res1 = 6

            Case "service"
                res1 = 2

            Case "stressed"
                res1 = 12

            Case "nonrecover"
                res1 = 12

            Case "no contact"
                res1 = 6

            Case "lost comm"
                res1 = 6

        End Select
        Dim ses3 As Integer = res1

        Dim esffinal As Integer

        ' Only one severity exists, so at most one of these checks matches.
        If ses3 = 2 Then
            esffinal = 2
        End If

        If ses3 = 6 Then
            esffinal = 1
        End If

        If ses3 = 12 Then
            esffinal = 10
        End If

        Return esffinal
    End Function


End Class
