' Pages through a log file of four-line records, sixteen at a time, into fixed rows of labels and
' status icons, and signs the user in through syvirpcd.Syvirpcd, switching the form between two
' display states. The paging position is kept as text in lblfirst. Ld_plog reads it as the number
' of records to skip, counts the records it shows in lgrectot in the direction set by lgdir, and
' writes the result back for the next call. Sign-in is done by logincn or login. Each sets the
' shared flag prw and then calls update_interface, which reads prw, so prw must be assigned before
' that call.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads dpath\pcdlog.ini as records of four lines each: a line for lblaN, a status keyword, a
    ''' line for lblmN and a line for lbldN. It skips srtrec whole records, then fills rows 1 to 16
    ''' in order. For example, lblfirst "16" skips 64 lines and shows records 17 to 32.
    ''' </summary>
    Private Sub Ld_plog()
        Try
            ' Val reads the leading number in the text. Empty or non-numeric text gives 0, so
            ' paging then starts at the first record of the file.
            srtrec = Val(lblfirst.Text)
            ' Counted on from the records skipped, so lblfirst ends as the number of the last
            ' record shown, whichever button asked for the page.
            lgrectot = srtrec
            Dim ln As String
            ' If the file cannot be opened, the exception goes to the Catch. In that case
            ' lblfirst, lgrectot's written value and panelsheet are not changed.
            Dim myOpenFile As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(dpath & "\pcdlog.ini")
            ' The body ends with Exit While, so it runs at most once per call. For an empty file
            ' it does not run at all. The rows then keep their previous contents, and lblfirst is
            ' written back unchanged as srtrec.
            While myOpenFile.EndOfStream = False
                ' Each pass throws away one complete record of four lines. Reading past the end
                ' returns Nothing instead of throwing, so a skip count larger than the file leaves
                ' every row blank.
                For i As Integer = 1 To srtrec
                    ln = myOpenFile.ReadLine
                    ln = myOpenFile.ReadLine
                    ln = myOpenFile.ReadLine
                    ln = myOpenFile.ReadLine
                Next i
                '--------------- 1
                ln = myOpenFile.ReadLine
                ' Once the file runs out partway through the page, each later ReadLine returns
                ' Nothing. The labels for those rows become empty but are still made visible.
                lbla1.Text = ln
                ln = myOpenFile.ReadLine
                ' The status keywords map to ImageListdiag slots: DOWN is 0, WARNING is 1, UP is 2
                ' and ND is 3. These lines depend on that order in the image list. Any other text,
                ' including an empty or missing line, leaves the row without an icon.
                picu1.Image = Nothing
                If ln = "UP" Then
                    picu1.Image = ImageListdiag.Images(2)
                End If
                If ln = "WARNING" Then
                    picu1.Image = ImageListdiag.Images(1)
                End If
                If ln = "DOWN" Then
                    picu1.Image = ImageListdiag.Images(0)
                End If
                If ln = "ND" Then
                    picu1.Image = ImageListdiag.Images(3)
                End If
                ' Only a non-empty status line moves lgrectot. It rises by one when lgdir is 1 and
                ' falls by one when lgdir is 2. Any other lgdir leaves it unchanged. A missing
                ' line past the end of the file compares equal to "" and is not counted.
                If ln <> "" And lgdir = 1 Then lgrectot += 1
                ' Worked count: lblfirst "16", lgdir 1 and a file of 19 records. The page skips 16
                ' records, finds 3 non-empty statuses and 13 missing ones, and so ends with
                ' lgrectot at 19. With lgdir 2, the same 3 statuses would take it from 16 down to
                ' 13.
                If ln <> "" And lgdir = 2 Then lgrectot -= 1
                ln = myOpenFile.ReadLine
                lblm1.Text = ln
                ln = myOpenFile.ReadLine
                lbld1.Text = ln
                ' The row is shown whether or not a record was found for it. Only the text and the
                ' icon show whether the row holds data.
                lbla1.Visible = True
                lblm1.Visible = True
                lbld1.Visible = True
                picu1.Visible = True
                '--------------- 2
                ln = myOpenFile.ReadLine
                lbla2.Text = ln
                ln = myOpenFile.ReadLine
                picu2.Image = Nothing
                If ln = "UP" Then
                    picu2.Image = ImageListdiag.Images(2)
                End If
                If ln = "WARNING" Then
                    picu2.Image = ImageListdiag.Images(1)
                End If
                If ln = "DOWN" Then
                    picu2.Image = ImageListdiag.Images(0)
                End If
                If ln = "ND" Then
                    picu2.Image = ImageListdiag.Images(3)
                End If
                If ln <> "" And lgdir = 1 Then lgrectot += 1
                If ln <> "" And lgdir = 2 Then lgrectot -= 1
                ln = myOpenFile.ReadLine
                lblm2.Text = ln
                ln = myOpenFile.ReadLine
                lbld2.Text = ln
                lbla2.Visible = True
                lblm2.Visible = True
                lbld2.Visible = True
                picu2.Visible = True
                '------------ 3
                ln = myOpenFile.ReadLine
                lbla3.Text = ln
                ln = myOpenFile.ReadLine
                picu3.Image = Nothing
                If ln = "UP" Then
                    picu3.Image = ImageListdiag.Images(2)
                End If
                If ln = "WARNING" Then
                    picu3.Image = ImageListdiag.Images(1)
                End If
                If ln = "DOWN" Then
                    picu3.Image = ImageListdiag.Images(0)
                End If
                If ln = "ND" Then
                    picu3.Image = ImageListdiag.Images(3)
                End If
                If ln <> "" And lgdir = 1 Then lgrectot += 1
                If ln <> "" And lgdir = 2 Then lgrectot -= 1
                ln = myOpenFile.ReadLine
                lblm3.Text = ln
                ln = myOpenFile.ReadLine
                lbld3.Text = ln
                lbla3.Visible = True
                lblm3.Visible = True
                lbld3.Visible = True
                picu3.Visible = True
                '------------ 4
                ln = myOpenFile.ReadLine
                lbla4.Text = ln
                ln = myOpenFile.ReadLine
                picu4.Image = Nothing
                If ln = "UP" Then
                    picu4.Image = ImageListdiag.Images(2)
                End If
                If ln = "WARNING" Then
                    picu4.Image = ImageListdiag.Images(1)
                End If
                If ln = "DOWN" Then
                    picu4.Image = ImageListdiag.Images(0)
                End If
                If ln = "ND" Then
                    picu4.Image = ImageListdiag.Images(3)
                End If
                If ln <> "" And lgdir = 1 Then lgrectot += 1
                If ln <> "" And lgdir = 2 Then lgrectot -= 1
                ln = myOpenFile.ReadLine
                lblm4.Text = ln
                ln = myOpenFile.ReadLine
                lbld4.Text = ln
                lbla4.Visible = True
                lblm4.Visible = True
                lbld4.Visible = True
                picu4.Visible = True
                '------------ 5
                ln = myOpenFile.ReadLine
                lbla5.Text = ln
                ln = myOpenFile.ReadLine
                picu5.Image = Nothing
                If ln = "UP" Then
                    picu5.Image = ImageListdiag.Images(2)
                End If
                If ln = "WARNING" Then
                    picu5.Image = ImageListdiag.Images(1)
                End If
                If ln = "DOWN" Then
                    picu5.Image = ImageListdiag.Images(0)
                End If
                If ln = "ND" Then
                    picu5.Image = ImageListdiag.Images(3)
                End If
                If ln <> "" And lgdir = 1 Then lgrectot += 1
                If ln <> "" And lgdir = 2 Then lgrectot -= 1
                ln = myOpenFile.ReadLine
                lblm5.Text = ln
                ln = myOpenFile.ReadLine
                lbld5.Text = ln
                lbla5.Visible = True
                lblm5.Visible = True
                lbld5.Visible = True
                picu5.Visible = True
                '---------------
                ln = myOpenFile.ReadLine
                lbla6.Text = ln
                ln = myOpenFile.ReadLine
                picu6.Image = Nothing
                If ln = "UP" Then
                    picu6.Image = ImageListdiag.Images(2)
                End If
                If ln = "WARNING" Then
                    picu6.Image = ImageListdiag.Images(1)
                End If
                If ln = "DOWN" Then
                    picu6.Image = ImageListdiag.Images(0)
                End If
                If ln = "ND" Then
                    picu6.Image = ImageListdiag.Images(3)
                End If
                If ln <> "" And lgdir = 1 Then lgrectot += 1
                If ln <> "" And lgdir = 2 Then lgrectot -= 1
                ln = myOpenFile.ReadLine
                lblm6.Text = ln
                ln = myOpenFile.ReadLine
                lbld6.Text = ln
                lbla6.Visible = True
                lblm6.Visible = True
                lbld6.Visible = True
                picu6.Visible = True
                '---------------7
                ln = myOpenFile.ReadLine
                lbla7.Text = ln
                ln = myOpenFile.ReadLine
                picu7.Image = Nothing
                If ln = "UP" Then
                    picu7.Image = ImageListdiag.Images(2)
                End If
                If ln = "WARNING" Then
                    picu7.Image = ImageListdiag.Images(1)
                End If
                If ln = "DOWN" Then
                    picu7.Image = ImageListdiag.Images(0)
                End If
                If ln = "ND" Then
                    picu7.Image = ImageListdiag.Images(3)
                End If
                If ln <> "" And lgdir = 1 Then lgrectot += 1
                If ln <> "" And lgdir = 2 Then lgrectot -= 1
                ln = myOpenFile.ReadLine
                lblm7.Text = ln
                ln = myOpenFile.ReadLine
                lbld7.Text = ln
                lbla7.Visible = True
                lblm7.Visible = True
                lbld7.Visible = True
                picu7.Visible = True
                '---------------
                ln = myOpenFile.ReadLine
                lbla8.Text = ln
                ln = myOpenFile.ReadLine
                picu8.Image = Nothing
                If ln = "UP" Then
                    picu8.Image = ImageListdiag.Images(2)
                End If
                If ln = "WARNING" Then
                    picu8.Image = ImageListdiag.Images(1)
                End If
                If ln = "DOWN" Then
                    picu8.Image = ImageListdiag.Images(0)
                End If
                If ln = "ND" Then
                    picu8.Image = ImageListdiag.Images(3)
                End If
                If ln <> "" And lgdir = 1 Then lgrectot += 1
                If ln <> "" And lgdir = 2 Then lgrectot -= 1
                ln = myOpenFile.ReadLine
                lblm8.Text = ln
                ln = myOpenFile.ReadLine
                lbld8.Text = ln
                lbla8.Visible = True
                lblm8.Visible = True
                lbld8.Visible = True
                picu8.Visible = True
                '----------------
                ln = myOpenFile.ReadLine
                lbla9.Text = ln
                ln = myOpenFile.ReadLine
                picu9.Image = Nothing
                If ln = "UP" Then
                    picu9.Image = ImageListdiag.Images(2)
                End If
                If ln = "WARNING" Then
                    picu9.Image = ImageListdiag.Images(1)
                End If
                If ln = "DOWN" Then
                    picu9.Image = ImageListdiag.Images(0)
                End If
                If ln = "ND" Then
                    picu9.Image = ImageListdiag.Images(3)
                End If
                If ln <> "" And lgdir = 1 Then lgrectot += 1
                If ln <> "" And lgdir = 2 Then lgrectot -= 1
                ln = myOpenFile.ReadLine
                lblm9.Text = ln
                ln = myOpenFile.ReadLine
                lbld9.Text = ln
                lbla9.Visible = True
                lblm9.Visible = True
                lbld9.Visible = True
                picu9.Visible = True
                '-----------------
                ln = myOpenFile.ReadLine
                lbla10.Text = ln
                ln = myOpenFile.ReadLine
                picu10.Image = Nothing
                If ln = "UP" Then
                    picu10.Image = ImageListdiag.Images(2)
                End If
                If ln = "WARNING" Then
                    picu10.Image = ImageListdiag.Images(1)
                End If
                If ln = "DOWN" Then
                    picu10.Image = ImageListdiag.Images(0)
                End If
                If ln = "ND" Then
                    picu10.Image = ImageListdiag.Images(3)
                End If
                If ln <> "" And lgdir = 1 Then lgrectot += 1
                If ln <> "" And lgdir = 2 Then lgrectot -= 1
                ln = myOpenFile.ReadLine
                lblm10.Text = ln
                ln = myOpenFile.ReadLine
                lbld10.Text = ln
                lbla10.Visible = True
                lblm10.Visible = True
                lbld10.Visible = True
                picu10.Visible = True
                '------------------
                ln = myOpenFile.ReadLine
                lbla11.Text = ln
                ln = myOpenFile.ReadLine
                picu11.Image = Nothing
                If ln = "UP" Then
                    picu11.Image = ImageListdiag.Images(2)
                End If
                If ln = "WARNING" Then
                    picu11.Image = ImageListdiag.Images(1)
                End If
                If ln = "DOWN" Then
                    picu11.Image = ImageListdiag.Images(0)
                End If
                If ln = "ND" Then
                    picu11.Image = ImageListdiag.Images(3)
                End If
                If ln <> "" And lgdir = 1 Then lgrectot += 1
                If ln <> "" And lgdir = 2 Then lgrectot -= 1
                ln = myOpenFile.ReadLine
                lblm11.Text = ln
                ln = myOpenFile.ReadLine
                lbld11.Text = ln
                lbla11.Visible = True
                lblm11.Visible = True
                lbld11.Visible = True
                picu11.Visible = True
                '---------------------
                ln = myOpenFile.ReadLine
                lbla12.Text = ln
                ln = myOpenFile.ReadLine
                picu12.Image = Nothing
                If ln = "UP" Then
                    picu12.Image = ImageListdiag.Images(2)
                End If
                If ln = "WARNING" Then
                    picu12.Image = ImageListdiag.Images(1)
                End If
                If ln = "DOWN" Then
                    picu12.Image = ImageListdiag.Images(0)
                End If
                If ln = "ND" Then
                    picu12.Image = ImageListdiag.Images(3)
                End If
                If ln <> "" And lgdir = 1 Then lgrectot += 1
                If ln <> "" And lgdir = 2 Then lgrectot -= 1
                ln = myOpenFile.ReadLine
                lblm12.Text = ln
                ln = myOpenFile.ReadLine
                lbld12.Text = ln
                lbla12.Visible = True
                lblm12.Visible = True
                lbld12.Visible = True
                picu12.Visible = True
                '------------
                ln = myOpenFile.ReadLine
                lbla13.Text = ln
                ln = myOpenFile.ReadLine
                picu13.Image = Nothing
                If ln = "UP" Then
                    picu13.Image = ImageListdiag.Images(2)
                End If
                If ln = "WARNING" Then
                    picu13.Image = ImageListdiag.Images(1)
                End If
                If ln = "DOWN" Then
                    picu13.Image = ImageListdiag.Images(0)
                End If
                If ln = "ND" Then
                    picu13.Image = ImageListdiag.Images(3)
                End If
                If ln <> "" And lgdir = 1 Then lgrectot += 1
                If ln <> "" And lgdir = 2 Then lgrectot -= 1
                ln = myOpenFile.ReadLine
                lblm13.Text = ln
                ln = myOpenFile.ReadLine
                lbld13.Text = ln
                lbla13.Visible = True
                lblm13.Visible = True
                lbld13.Visible = True
                picu13.Visible = True
                '---------------
                ln = myOpenFile.ReadLine
                lbla14.Text = ln
                ln = myOpenFile.ReadLine
                picu14.Image = Nothing
                If ln = "UP" Then
                    picu14.Image = ImageListdiag.Images(2)
                End If
                If ln = "WARNING" Then
                    picu14.Image = ImageListdiag.Images(1)
                End If
                If ln = "DOWN" Then
                    picu14.Image = ImageListdiag.Images(0)
                End If
                If ln = "ND" Then
                    picu14.Image = ImageListdiag.Images(3)
                End If
                If ln <> "" And lgdir = 1 Then lgrectot += 1
                If ln <> "" And lgdir = 2 Then lgrectot -= 1
                ln = myOpenFile.ReadLine
                lblm14.Text = ln
                ln = myOpenFile.ReadLine
                lbld14.Text = ln
                lbla14.Visible = True
                lblm14.Visible = True
                lbld14.Visible = True
                picu14.Visible = True
                '--------------
                ln = myOpenFile.ReadLine
                lbla15.Text = ln
                ln = myOpenFile.ReadLine
                picu15.Image = Nothing
                If ln = "UP" Then
                    picu15.Image = ImageListdiag.Images(2)
                End If
                If ln = "WARNING" Then
                    picu15.Image = ImageListdiag.Images(1)
                End If
                If ln = "DOWN" Then
                    picu15.Image = ImageListdiag.Images(0)
                End If
                If ln = "ND" Then
                    picu15.Image = ImageListdiag.Images(3)
                End If
                If ln <> "" And lgdir = 1 Then lgrectot += 1
                If ln <> "" And lgdir = 2 Then lgrectot -= 1
                ln = myOpenFile.ReadLine
                lblm15.Text = ln
                ln = myOpenFile.ReadLine
                lbld15.Text = ln
                lbla15.Visible = True
                lblm15.Visible = True
                lbld15.Visible = True
                picu15.Visible = True
                '----------------
                ln = myOpenFile.ReadLine
                lbla16.Text = ln
                ln = myOpenFile.ReadLine
                picu16.Image = Nothing
                If ln = "UP" Then
                    picu16.Image = ImageListdiag.Images(2)
                End If
                If ln = "WARNING" Then
                    picu16.Image = ImageListdiag.Images(1)
                End If
                If ln = "DOWN" Then
                    picu16.Image = ImageListdiag.Images(0)
                End If
                If ln = "ND" Then
                    picu16.Image = ImageListdiag.Images(3)
                End If
                If ln <> "" And lgdir = 1 Then lgrectot += 1
                If ln <> "" And lgdir = 2 Then lgrectot -= 1
                ln = myOpenFile.ReadLine
                lblm16.Text = ln
                ln = myOpenFile.ReadLine
                lbld16.Text = ln
                lbla16.Visible = True
                lblm16.Visible = True
                lbld16.Visible = True
                picu16.Visible = True
                ' Leaves after one page of sixteen records, even when more lines remain in the
                ' file.
                Exit While
            End While
            myOpenFile.Close()
            ' lgrectot is stored as text by implicit conversion. The next call reads it back with
            ' Val as its skip count, and that is how repeated calls move through the file.
            lblfirst.Text = lgrectot
            ' The panel is shown only after all sixteen rows and the count are filled in. A
            ' failure before this point leaves its visibility as it was.
            panelsheet.Visible = True
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Checks the name and password once through pu.Log and sets prw from the result. On success it
    ''' also stores uname, sets isaut, and calls cre1_xml and then saveprobe before switching the
    ''' form with update_interface.
    ''' </summary>
    Private Sub logincn()
        Me.Cursor = Cursors.AppStarting ' change cursor
        Dim na As String
        ' Only the name is trimmed. The password goes through as typed, surrounding spaces
        ' included.
        na = Trim(txtun.Text)
        na = Trim(na)
        pw = txtpw.Text

        ' A blank or all-space name sets prw False and returns before any syvirpcd call and before
        ' update_interface. The labels and menus therefore keep whatever state they already had.
        If na = "" Then
            prw = False
            Exit Sub
        End If

        Dim pu As New syvirpcd.Syvirpcd

        ' The trimmed name and the raw password text are passed. The Boolean result alone decides
        ' which of the two branches below runs, and each branch returns.
        Dim responselog As Boolean = pu.Log(na, txtpw.Text)

        If responselog = True Then
            Me.Cursor = Cursors.Default

            uname = na

            lblerr.Text = "Device License Authorized"
            ' isaut is assigned the text "True", not a Boolean value.
            isaut = "True"
            ' cre1_xml and saveprobe run in this order, before prw is set and before the interface
            ' changes.
            Call cre1_xml()
            Call saveprobe()
            prw = True
            ' update_interface reads prw, so this call has to follow the assignment above.
            update_interface()
            Return
        End If

        If responselog = False Then
            ' The failure branch makes lblerr visible. The success branch only changes its text.
            lblerr.Text = "Wrong Name or Password!"
            lblerr.Visible = True
            Me.Cursor = Cursors.Default
            prw = False
            update_interface()
            Return
        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Applies prw to the form. True hides the six notice labels, sets the title text in Label8 and
    ''' lbllt, enables the log and account menu items and disables the purchase item. False reverses
    ''' each of these.
    ''' </summary>
    Private Sub update_interface()
        If prw = True Then
            lblp1.Visible = False
            Lblp2.Visible = False
            lblp4.Visible = False
            lblp5.Visible = False
            lblp6.Visible = False
            lbllp7.Visible = False
            ' Label8 and lbllt always get the same text, trailing space included.
            Label8.Text = "Zenvetix PC Diagnostics - Premium "
            lbllt.Text = "Zenvetix PC Diagnostics - Premium "
            LogToolStripMenuItem.Enabled = True
            PurchasePremiumVersionToolStripMenuItem.Enabled = False
            ViewYourAccountToolStripMenuItem.Enabled = True
        End If

        If prw = False Then
            Label8.Text = "Zenvetix PC Diagnostics - FREE "
            lbllt.Text = "Zenvetix PC Diagnostics - FREE "
            lblp1.Visible = True
            Lblp2.Visible = True
            lblp4.Visible = True
            lblp5.Visible = True
            lblp6.Visible = True
            lbllp7.Visible = True
            ' Only the free branch touches HardwareToolStripMenuItem. The True branch leaves it as
            ' it is, so its enabled state after a sign-in depends on what set it earlier.
            HardwareToolStripMenuItem.Enabled = False
            PurchasePremiumVersionToolStripMenuItem.Enabled = True
            ViewYourAccountToolStripMenuItem.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Works like logincn, but a successful pu.Log is followed by a second call on a new instance
    ''' pa with the name, pw and lprobe. Only when both calls return True does it set prw True and
    ''' update the form. It never sets isaut or calls cre1_xml or saveprobe.
    ''' </summary>
    Private Sub login()
        Me.Cursor = Cursors.AppStarting ' change cursor
        ' The Try covers both syvirpcd calls. Any exception from them lands in the Catch, which
        ' sets lblerr without changing prw.
        Try

            Dim na As String
            na = Trim(txtun.Text)
            na = Trim(na)
            pw = txtpw.Text

            ' A blank name returns here with prw False and no update_interface call, as in
            ' logincn.
            If na = "" Then
                prw = False
                Return
            End If

            Dim pu As New syvirpcd.Syvirpcd

            Dim responselog As Boolean = pu.Log(na, txtpw.Text)

            If responselog = True Then
                Me.Cursor = Cursors.Default

                uname = na

                Dim pa As New syvirpcd.Syvirpcd
                ' pw holds the same untrimmed text as txtpw.Text, so both calls receive the same
                ' password. lprobe is passed along as it stands.
                Dim response As Boolean = pa.Zenvetix_getcmauth(na, pw, lprobe)

                ' If this second check returns False, the method still returns. prw, lblerr and
                ' the interface are then left exactly as they were before the call.
                If response = True Then
                    lblerr.Text = "Device License Authorized"
                    prw = True
                    update_interface()
                End If
                Return
            End If

            ' Only reached when pu.Log returned False. It marks the free state and refreshes the
            ' form through update_interface.
            If responselog = False Then
                lblerr.Text = "Wrong Name or Password!"
                lblerr.Visible = True
                Me.Cursor = Cursors.Default
                prw = False
                update_interface()
                Return
            End If

            Me.Cursor = Cursors.Default
        Catch
            ' Sets only the message. It does not change lblerr's visibility, prw or the menus.
            lblerr.Text = "Unable to connect!"
        End Try
    End Sub

End Class
