' Handles clicks on the fifth, sixth and seventh image buttons. Each handler reads the category
' text in label1132, picks the value of ci that belongs to that category for that button, and
' passes it to updatestatus. It then copies the button's caption label into Label1. The category
' decides which index a button yields, so ci is shared form state that depends on whatever last
' set label1132.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For example, with "SMBIOS" showing, this button sets ci to 1, button 6 sets 2 and button 7
    ''' sets 3. "MEMORY" and "USB" follow the same 1, 2, 3 pattern.
    ''' </summary>
    Private Sub ImageButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageButton5.Click

        ' The Ifs are independent rather than ElseIf, but label1132 holds one string, so at most
        ' one branch runs. For an unlisted text, ci keeps its previous value and updatestatus is
        ' not called.
        If Me.label1132.Text = "MONITOR" Then
            ci = 0
            updatestatus(ci)

        End If

        If Me.label1132.Text = "CD" Then
            ci = 1
            updatestatus(ci)

        End If

        If Me.label1132.Text = "SMBIOS" Then
            ci = 1
            updatestatus(ci)

        End If

        If Me.label1132.Text = "MEMORY" Then
            ci = 1
            updatestatus(ci)

        End If

        If Me.label1132.Text = "FAN" Then
            ci = 2
            updatestatus(ci)

        End If

        If Me.label1132.Text = "ETHERNET" Then
            ci = 3
            updatestatus(ci)
        End If
        If Me.label1132.Text = "1394" Then
            ci = 3
            updatestatus(ci)

        End If

        ' PCMCIA, PARALLEL, SERIAL, SOUND and REFR all map to 0 on this button, so they share the
        ' first index with MONITOR.
        If Me.label1132.Text = "PCMCIA" Then
            ci = 0
            updatestatus(ci)

        End If



        If Me.label1132.Text = "PARALLEL" Then
            ci = 0
            updatestatus(ci)

        End If

        If Me.label1132.Text = "SERIAL" Then
            ci = 0
            updatestatus(ci)

        End If


        If Me.label1132.Text = "USB" Then
            ci = 1
            updatestatus(ci)

        End If

        If Me.label1132.Text = "SOUND" Then
            ci = 0
            updatestatus(ci)

        End If
        ' CMEM, VOLTP and DMA take 5 here, 6 on button 6 and 7 on button 7, so for these
        ' categories the index matches the button number.
        If Me.label1132.Text = "CMEM" Then
            ci = 5
            updatestatus(ci)

        End If
        If Me.label1132.Text = "VOLTP" Then
            ci = 5
            updatestatus(ci)

        End If
        If Me.label1132.Text = "REFR" Then
            ci = 0
            updatestatus(ci)

        End If

        If Me.label1132.Text = "DMA" Then
            ci = 5
            updatestatus(ci)
        End If
        ' This runs whether or not any category matched, so the caption changes even when
        ' updatestatus was not called.
        Label1.Text = lblbut5.Text
    End Sub


    ''' <summary>
    ''' This button covers a different set of categories from button 5. CPU, FIXEDDRIVE, HEATPIPE,
    ''' IDECON, SCSI, VIDEO, INFRARED and TEMPPROBE appear here but not there. "FAN" gives 0 here,
    ''' against 2 on button 5.
    ''' </summary>
    Private Sub ImageButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageButton6.Click
        If Me.label1132.Text = "CPU" Then
            ci = 0
            updatestatus(ci)

        End If

        If Me.label1132.Text = "SMBIOS" Then
            ci = 2
            updatestatus(ci)


        End If


        If Me.label1132.Text = "MEMORY" Then
            ci = 2
            updatestatus(ci)

        End If

        If Me.label1132.Text = "FIXEDDRIVE" Then
            ci = 1
            updatestatus(ci)

        End If

        If Me.label1132.Text = "FAN" Then
            ci = 0
            updatestatus(ci)


        End If

        If Me.label1132.Text = "HEATPIPE" Then
            ci = 0
            updatestatus(ci)


        End If
        If Me.label1132.Text = "IDECON" Then
            ci = 1
            updatestatus(ci)


        End If


        If Me.label1132.Text = "SCSI" Then
            ci = 1
            updatestatus(ci)


        End If

        ' PARALLEL gives 1 here but SERIAL gives 2, so the two port categories diverge on this
        ' button while both are 0 on button 5.
        If Me.label1132.Text = "PARALLEL" Then
            ci = 1
            updatestatus(ci)


        End If
        If Me.label1132.Text = "SERIAL" Then
            ci = 2
            updatestatus(ci)


        End If

        If Me.label1132.Text = "VIDEO" Then
            ci = 0
            updatestatus(ci)


        End If

        If Me.label1132.Text = "USB" Then
            ci = 2
            updatestatus(ci)


        End If

        If Me.label1132.Text = "INFRARED" Then
            ci = 0
            updatestatus(ci)


        End If

        If Me.label1132.Text = "TEMPPROBE" Then
            ci = 2
            updatestatus(ci)


        End If
        If Me.label1132.Text = "CMEM" Then
            ci = 6
            updatestatus(ci)

        End If
        If Me.label1132.Text = "VOLTP" Then
            ci = 6
            updatestatus(ci)

        End If
        If Me.label1132.Text = "DMA" Then
            ci = 6
            updatestatus(ci)
        End If


        ' This runs unconditionally, as on button 5, so Label1 takes lblbut6's text even for
        ' categories this handler ignores.
        Label1.Text = lblbut6.Text

    End Sub


    ''' <summary>
    ''' "FAN" yields 1 here, so across buttons 5, 6 and 7 the FAN indices run 2, 0, 1 rather than in
    ''' order.
    ''' </summary>
    Private Sub ImageButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageButton7.Click


        If Me.label1132.Text = "CD" Then
            ci = 2
            updatestatus(ci)
        End If


        If Me.label1132.Text = "FIXEDDRIVE" Then
            ci = 2
            updatestatus(ci)

        End If

        If Me.label1132.Text = "FAN" Then
            ci = 1
            updatestatus(ci)

        End If

        If Me.label1132.Text = "IDECON" Then
            ci = 2
            updatestatus(ci)

        End If


        If Me.label1132.Text = "SCSI" Then
            ci = 2
            updatestatus(ci)

        End If

        If Me.label1132.Text = "SMBIOS" Then
            ci = 3
            updatestatus(ci)

        End If
        If Me.label1132.Text = "MEMORY" Then
            ci = 3
            updatestatus(ci)

        End If
        If Me.label1132.Text = "PARALLEL" Then
            ci = 3
            updatestatus(ci)

        End If
        If Me.label1132.Text = "SERIAL" Then
            ci = 3
            updatestatus(ci)

        End If
        If Me.label1132.Text = "USB" Then
            ci = 3
            updatestatus(ci)

        End If

        ' Among these three handlers, BIOS, OS and WIRELESS are handled only by this button, and
        ' each maps to index 0.
        If Me.label1132.Text = "BIOS" Then
            ci = 0
            updatestatus(ci)

        End If

        If Me.label1132.Text = "OS" Then
            ci = 0
            updatestatus(ci)

        End If

        If Me.label1132.Text = "WIRELESS" Then
            ci = 0
            updatestatus(ci)

        End If

        If Me.label1132.Text = "TEMPPROBE" Then
            ci = 1
            updatestatus(ci)

        End If
        ' CMEM, VOLTP and DMA take 7 on this button, continuing the 5, 6, 7 sequence from the
        ' earlier buttons.
        If Me.label1132.Text = "CMEM" Then
            ci = 7
            updatestatus(ci)

        End If
        If Me.label1132.Text = "VOLTP" Then
            ci = 7
            updatestatus(ci)

        End If
        If Me.label1132.Text = "DMA" Then
            ci = 7
            updatestatus(ci)

        End If
        ' This always runs, so Label1 shows lblbut7's caption after any click on this button,
        ' matched or not.
        Label1.Text = lblbut7.Text
    End Sub

End Class
