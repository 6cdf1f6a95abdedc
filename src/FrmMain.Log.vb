' Loads the pcdlog.ini log from the folder held in dpath into a fixed grid of sixteen display
' rows, and counts the log's records. Each record is four consecutive lines: a first field, a
' status word, a message and a date, shown in the lblaN, picuN, lblmN and lbldN controls of row N.
' ld_log fills the rows and puts its count in lblfirst, while ld_logtotal walks the whole file,
' puts its count in lbllast and sets up the column headings. Both reset and reuse the form's
' shared lgrectot counter, so the value left there belongs to whichever of the two ran last.
Imports System.IO

Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills rows 1 to 16 from the first sixteen records of the file, one record per row, always
    ''' starting at the top of the file.
    ''' </summary>
    Private Sub ld_log()
        ' Any exception, such as a missing file, is swallowed. The rows stay as far as they got,
        ' and lblfirst and panelsheet are not updated.
        Try
            ' Reset here so lblfirst reflects only this pass.
            lgrectot = 0
            ' No record is skipped before this page; Button5 reads it.
            srtrec = 0
            Dim stringa As String
            ' A fresh reader is opened on each call, so every call reads from the first line
            ' again.
            Dim sueltaa As StreamReader = My.Computer.FileSystem.OpenTextFileReader(dpath & "\pcdlog.ini")
            ' For an empty file this test fails at once. No row is touched and lgrectot stays 0.
            While sueltaa.EndOfStream <> True
                ' The first of the record's four lines. Past the end of the file ReadLine returns
                ' Nothing, which the label shows as empty text.
                stringa = sueltaa.ReadLine
                lbla1.Text = stringa
                stringa = sueltaa.ReadLine
                ' Exact, case-sensitive match. Any other status, including Nothing, leaves the
                ' row without an icon.
                picu1.Image = Nothing
                ' Status to icon: DOWN uses image 0, WARNING 1, UP 2 and ND 3. All four tests run,
                ' but at most one can match.
                If stringa = "UP" Then picu1.Image = ImageListdiag.Images(2)
                If stringa = "WARNING" Then picu1.Image = ImageListdiag.Images(1)
                If stringa = "DOWN" Then picu1.Image = ImageListdiag.Images(0)
                If stringa = "ND" Then picu1.Image = ImageListdiag.Images(3)
                ' Counted once per row filled, whether or not the file still had lines for it. A
                ' non-empty file therefore always ends this pass with lgrectot at 16.
                lgrectot += 1
                ' The third line of the record is the message.
                stringa = sueltaa.ReadLine
                lblm1.Text = stringa
                ' The fourth line is the date, which completes the record. The next ReadLine
                ' starts the following record.
                stringa = sueltaa.ReadLine
                lbld1.Text = stringa

                ' The row is shown only after all four of its fields are set, so it never appears
                ' half-filled.
                lbla1.Visible = True
                lblm1.Visible = True
                lbld1.Visible = True
                picu1.Visible = True
                stringa = sueltaa.ReadLine
                ' Row 2 repeats the row 1 steps on the next four lines. Every later row does the
                ' same, and each one advances the reader by exactly four lines.
                lbla2.Text = stringa
                stringa = sueltaa.ReadLine
                picu2.Image = Nothing
                If stringa = "UP" Then picu2.Image = ImageListdiag.Images(2)
                If stringa = "WARNING" Then picu2.Image = ImageListdiag.Images(1)
                If stringa = "DOWN" Then picu2.Image = ImageListdiag.Images(0)
                If stringa = "ND" Then picu2.Image = ImageListdiag.Images(3)
                lgrectot += 1

                stringa = sueltaa.ReadLine
                lblm2.Text = stringa
                stringa = sueltaa.ReadLine
                lbld2.Text = stringa

                lbla2.Visible = True
                lblm2.Visible = True
                lbld2.Visible = True
                picu2.Visible = True
                stringa = sueltaa.ReadLine
                lbla3.Text = stringa
                stringa = sueltaa.ReadLine
                picu3.Image = Nothing
                If stringa = "UP" Then picu3.Image = ImageListdiag.Images(2)
                If stringa = "WARNING" Then picu3.Image = ImageListdiag.Images(1)
                If stringa = "DOWN" Then picu3.Image = ImageListdiag.Images(0)
                If stringa = "ND" Then picu3.Image = ImageListdiag.Images(3)
                lgrectot += 1

                stringa = sueltaa.ReadLine
                lblm3.Text = stringa
                stringa = sueltaa.ReadLine
                lbld3.Text = stringa

                lbla3.Visible = True
                lblm3.Visible = True
                lbld3.Visible = True
                picu3.Visible = True
                stringa = sueltaa.ReadLine
                lbla4.Text = stringa
                stringa = sueltaa.ReadLine
                picu4.Image = Nothing
                If stringa = "UP" Then picu4.Image = ImageListdiag.Images(2)
                If stringa = "WARNING" Then picu4.Image = ImageListdiag.Images(1)
                If stringa = "DOWN" Then picu4.Image = ImageListdiag.Images(0)
                If stringa = "ND" Then picu4.Image = ImageListdiag.Images(3)
                lgrectot += 1

                stringa = sueltaa.ReadLine
                lblm4.Text = stringa
                stringa = sueltaa.ReadLine
                lbld4.Text = stringa

                lbla4.Visible = True
                lblm4.Visible = True
                lbld4.Visible = True
                picu4.Visible = True
                stringa = sueltaa.ReadLine
                lbla5.Text = stringa
                stringa = sueltaa.ReadLine
                picu5.Image = Nothing
                If stringa = "UP" Then picu5.Image = ImageListdiag.Images(2)
                If stringa = "WARNING" Then picu5.Image = ImageListdiag.Images(1)
                If stringa = "DOWN" Then picu5.Image = ImageListdiag.Images(0)
                If stringa = "ND" Then picu5.Image = ImageListdiag.Images(3)
                lgrectot += 1

                stringa = sueltaa.ReadLine
                lblm5.Text = stringa
                stringa = sueltaa.ReadLine
                lbld5.Text = stringa

                lbla5.Visible = True
                lblm5.Visible = True
                lbld5.Visible = True
                picu5.Visible = True
                stringa = sueltaa.ReadLine
                lbla6.Text = stringa
                stringa = sueltaa.ReadLine
                picu6.Image = Nothing
                If stringa = "UP" Then picu6.Image = ImageListdiag.Images(2)
                If stringa = "WARNING" Then picu6.Image = ImageListdiag.Images(1)
                If stringa = "DOWN" Then picu6.Image = ImageListdiag.Images(0)
                If stringa = "ND" Then picu6.Image = ImageListdiag.Images(3)
                lgrectot += 1

                stringa = sueltaa.ReadLine
                lblm6.Text = stringa
                stringa = sueltaa.ReadLine
                lbld6.Text = stringa

                lbla6.Visible = True
                lblm6.Visible = True
                lbld6.Visible = True
                picu6.Visible = True
                stringa = sueltaa.ReadLine
                lbla7.Text = stringa
                stringa = sueltaa.ReadLine
                picu7.Image = Nothing
                If stringa = "UP" Then picu7.Image = ImageListdiag.Images(2)
                If stringa = "WARNING" Then picu7.Image = ImageListdiag.Images(1)
                If stringa = "DOWN" Then picu7.Image = ImageListdiag.Images(0)
                If stringa = "ND" Then picu7.Image = ImageListdiag.Images(3)
                lgrectot += 1

                stringa = sueltaa.ReadLine
                lblm7.Text = stringa
                stringa = sueltaa.ReadLine
                lbld7.Text = stringa

                lbla7.Visible = True
                lblm7.Visible = True
                lbld7.Visible = True
                picu7.Visible = True
                stringa = sueltaa.ReadLine
                lbla8.Text = stringa
                stringa = sueltaa.ReadLine
                picu8.Image = Nothing
                If stringa = "UP" Then picu8.Image = ImageListdiag.Images(2)
                If stringa = "WARNING" Then picu8.Image = ImageListdiag.Images(1)
                If stringa = "DOWN" Then picu8.Image = ImageListdiag.Images(0)
                If stringa = "ND" Then picu8.Image = ImageListdiag.Images(3)
                lgrectot += 1

                stringa = sueltaa.ReadLine
                lblm8.Text = stringa
                stringa = sueltaa.ReadLine
                lbld8.Text = stringa

                lbla8.Visible = True
                lblm8.Visible = True
                lbld8.Visible = True
                picu8.Visible = True
                stringa = sueltaa.ReadLine
                lbla9.Text = stringa
                stringa = sueltaa.ReadLine
                picu9.Image = Nothing
                If stringa = "UP" Then picu9.Image = ImageListdiag.Images(2)
                If stringa = "WARNING" Then picu9.Image = ImageListdiag.Images(1)
                If stringa = "DOWN" Then picu9.Image = ImageListdiag.Images(0)
                If stringa = "ND" Then picu9.Image = ImageListdiag.Images(3)
                lgrectot += 1

                stringa = sueltaa.ReadLine
                lblm9.Text = stringa
                stringa = sueltaa.ReadLine
                lbld9.Text = stringa

                lbla9.Visible = True
                lblm9.Visible = True
                lbld9.Visible = True
                picu9.Visible = True
                stringa = sueltaa.ReadLine
                lbla10.Text = stringa
                stringa = sueltaa.ReadLine
                picu10.Image = Nothing
                If stringa = "UP" Then picu10.Image = ImageListdiag.Images(2)
                If stringa = "WARNING" Then picu10.Image = ImageListdiag.Images(1)
                If stringa = "DOWN" Then picu10.Image = ImageListdiag.Images(0)
                If stringa = "ND" Then picu10.Image = ImageListdiag.Images(3)
                lgrectot += 1

                stringa = sueltaa.ReadLine
                lblm10.Text = stringa
                stringa = sueltaa.ReadLine
                lbld10.Text = stringa

                lbla10.Visible = True
                lblm10.Visible = True
                lbld10.Visible = True
                picu10.Visible = True
                stringa = sueltaa.ReadLine
                lbla11.Text = stringa
                stringa = sueltaa.ReadLine
                picu11.Image = Nothing
                If stringa = "UP" Then picu11.Image = ImageListdiag.Images(2)
                If stringa = "WARNING" Then picu11.Image = ImageListdiag.Images(1)
                If stringa = "DOWN" Then picu11.Image = ImageListdiag.Images(0)
                If stringa = "ND" Then picu11.Image = ImageListdiag.Images(3)
                lgrectot += 1

                stringa = sueltaa.ReadLine
                lblm11.Text = stringa
                stringa = sueltaa.ReadLine
                lbld11.Text = stringa

                lbla11.Visible = True
                lblm11.Visible = True
                lbld11.Visible = True
                picu11.Visible = True
                stringa = sueltaa.ReadLine
                lbla12.Text = stringa
                stringa = sueltaa.ReadLine
                picu12.Image = Nothing
                If stringa = "UP" Then picu12.Image = ImageListdiag.Images(2)
                If stringa = "WARNING" Then picu12.Image = ImageListdiag.Images(1)
                If stringa = "DOWN" Then picu12.Image = ImageListdiag.Images(0)
                If stringa = "ND" Then picu12.Image = ImageListdiag.Images(3)
                lgrectot += 1

                stringa = sueltaa.ReadLine
                lblm12.Text = stringa
                stringa = sueltaa.ReadLine
                lbld12.Text = stringa

                lbla12.Visible = True
                lblm12.Visible = True
                lbld12.Visible = True
                picu12.Visible = True
                stringa = sueltaa.ReadLine
                lbla13.Text = stringa
                stringa = sueltaa.ReadLine
                picu13.Image = Nothing
                If stringa = "UP" Then picu13.Image = ImageListdiag.Images(2)
                If stringa = "WARNING" Then picu13.Image = ImageListdiag.Images(1)
                If stringa = "DOWN" Then picu13.Image = ImageListdiag.Images(0)
                If stringa = "ND" Then picu13.Image = ImageListdiag.Images(3)
                lgrectot += 1

                stringa = sueltaa.ReadLine
                lblm13.Text = stringa
                stringa = sueltaa.ReadLine
                lbld13.Text = stringa

                lbla13.Visible = True
                lblm13.Visible = True
                lbld13.Visible = True
                picu13.Visible = True
                stringa = sueltaa.ReadLine
                lbla14.Text = stringa
                stringa = sueltaa.ReadLine
                picu14.Image = Nothing
                If stringa = "UP" Then picu14.Image = ImageListdiag.Images(2)
                If stringa = "WARNING" Then picu14.Image = ImageListdiag.Images(1)
                If stringa = "DOWN" Then picu14.Image = ImageListdiag.Images(0)
                If stringa = "ND" Then picu14.Image = ImageListdiag.Images(3)
                lgrectot += 1

                stringa = sueltaa.ReadLine
                lblm14.Text = stringa
                stringa = sueltaa.ReadLine
                lbld14.Text = stringa

                lbla14.Visible = True
                lblm14.Visible = True
                lbld14.Visible = True
                picu14.Visible = True
                stringa = sueltaa.ReadLine
                lbla15.Text = stringa
                stringa = sueltaa.ReadLine
                picu15.Image = Nothing
                If stringa = "UP" Then picu15.Image = ImageListdiag.Images(2)
                If stringa = "WARNING" Then picu15.Image = ImageListdiag.Images(1)
                If stringa = "DOWN" Then picu15.Image = ImageListdiag.Images(0)
                If stringa = "ND" Then picu15.Image = ImageListdiag.Images(3)
                lgrectot += 1

                stringa = sueltaa.ReadLine
                lblm15.Text = stringa
                stringa = sueltaa.ReadLine
                lbld15.Text = stringa

                lbla15.Visible = True
                lblm15.Visible = True
                lbld15.Visible = True
                picu15.Visible = True
                stringa = sueltaa.ReadLine
                lbla16.Text = stringa
                stringa = sueltaa.ReadLine
                picu16.Image = Nothing
                If stringa = "UP" Then picu16.Image = ImageListdiag.Images(2)
                If stringa = "WARNING" Then picu16.Image = ImageListdiag.Images(1)
                If stringa = "DOWN" Then picu16.Image = ImageListdiag.Images(0)
                If stringa = "ND" Then picu16.Image = ImageListdiag.Images(3)
                lgrectot += 1

                stringa = sueltaa.ReadLine
                lblm16.Text = stringa
                stringa = sueltaa.ReadLine
                lbld16.Text = stringa

                lbla16.Visible = True
                lblm16.Visible = True
                lbld16.Visible = True
                picu16.Visible = True
                ' Leaves the loop after a single pass. The While serves only as the check for an
                ' empty file, not as a repeat.
                Exit While
            End While
            ' Closed only on the normal path. On an exception control goes straight to the empty
            ' Catch.
            sueltaa.Close()
            ' The Integer count is converted to text implicitly when it is assigned.
            lblfirst.Text = lgrectot
            ' The sheet is revealed only after all sixteen rows are set.
            panelsheet.Visible = True

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Counts every record in pcdlog.ini and shows the column headings. lgrectot is reset
    ''' first, so the count covers only this file.
    ''' </summary>
    Private Sub ld_logtotal()
        ' As in ld_log, failures are ignored, and lbllast and the headings then keep their
        ' previous state.
        Try
            ' Shares the counter with ld_log, so calling this method after ld_log overwrites the
            ' count that ld_log produced.
            lgrectot = 0
            Dim stringa As String
            Dim sueltaa As StreamReader = My.Computer.FileSystem.OpenTextFileReader(dpath & "\pcdlog.ini")
            ' Tested only once per four-line record, so the loop stops at the first record
            ' boundary at or after the end of the file.
            While sueltaa.EndOfStream <> True
                ' The four lines are read only to move the reader forward. Their content is not
                ' used.
                stringa = sueltaa.ReadLine
                stringa = sueltaa.ReadLine
                stringa = sueltaa.ReadLine
                stringa = sueltaa.ReadLine
                lgrectot += 1
            End While
            sueltaa.Close()
            ' The number of records in the whole file, as opposed to lblfirst, which holds the
            ' count from ld_log.
            lbllast.Text = lgrectot
            ' The heading texts are assigned in code each time, not taken from the designer, so
            ' every call resets them.
            Label51.Text = "Message"
            Label52.Text = "Date"
            Label50.Text = "Type"

            ' The headings become visible only after the file has been read through and closed
            ' without an exception.
            Label51.Visible = True
            Label52.Visible = True
            Label50.Visible = True

        Catch
        End Try
    End Sub
End Class
