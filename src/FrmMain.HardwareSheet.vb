Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "SCREEN SUB ROUTINES"
#Region "UPD_SHEET"
    ''' <summary>
    ''' Redraws the sixteen-row status sheet for the page in pagno. Each row is a fixed slot (picuN
    ''' icon, lblaN name, lblmN message) tied to one sensor id, so a row's position depends on its
    ''' id, not on where the sensor sits in the sen_ arrays.
    ''' </summary>
    Private Sub upd_sheet()
        ' Every lbld label is hidden on each redraw, and no branch below shows them again.
        lbld1.Visible = False
        ' The remaining lbld labels are hidden one statement each. Nothing here loops over the
        ' controls, so a new slot needs its own line in this group and in the two groups below.
        lbld2.Visible = False
        lbld3.Visible = False
        lbld4.Visible = False
        lbld5.Visible = False
        lbld6.Visible = False
        lbld7.Visible = False
        lbld8.Visible = False
        lbld9.Visible = False
        lbld10.Visible = False
        lbld11.Visible = False
        lbld12.Visible = False
        lbld13.Visible = False
        lbld14.Visible = False
        lbld15.Visible = False
        lbld16.Visible = False

        ' Icons and labels start hidden so that a slot with no matching sensor shows nothing,
        ' neither a log record nor a row a group scan or the other page left behind.
        picu1.Visible = False
        ' No error handler is active yet, because On Error Resume Next is only reached inside a
        ' loop. A failure in any of these hiding statements ends the procedure and reaches the
        ' caller.
        picu2.Visible = False
        picu3.Visible = False
        picu4.Visible = False
        picu5.Visible = False
        picu6.Visible = False
        picu7.Visible = False
        picu8.Visible = False
        picu9.Visible = False
        picu10.Visible = False
        picu11.Visible = False
        picu12.Visible = False
        picu13.Visible = False
        picu14.Visible = False
        picu15.Visible = False
        picu16.Visible = False
        ' Only Visible is reset here. The Text of lbla and lblm and the Image of picu keep
        ' whatever the last redraw wrote, so a hidden slot still holds old content until some Case
        ' overwrites it.
        lbla1.Visible = False
        lblm1.Visible = False
        lbla2.Visible = False
        lblm2.Visible = False
        lbla3.Visible = False
        lblm3.Visible = False
        lbla4.Visible = False
        lblm4.Visible = False
        lbla5.Visible = False
        lblm5.Visible = False
        lbla6.Visible = False
        lblm6.Visible = False
        lbla7.Visible = False
        lblm7.Visible = False
        lbla8.Visible = False
        lblm8.Visible = False
        lbla9.Visible = False
        lblm9.Visible = False
        lbla10.Visible = False
        lblm10.Visible = False
        lbla11.Visible = False
        lblm11.Visible = False
        lbla12.Visible = False
        lblm12.Visible = False
        lbla13.Visible = False
        lblm13.Visible = False
        lbla14.Visible = False
        lblm14.Visible = False
        lbla15.Visible = False
        lblm15.Visible = False
        lbla16.Visible = False
        lblm16.Visible = False

        ' Column headers are set again on every redraw, so any other caption put on these labels
        ' elsewhere is replaced.
        Label50.Text = "Component"
        ' Label50 and Label51 become the headers for the name column and the message column, which
        ' the lbla and lblm labels fill in each Case.
        Label51.Text = "Message"
        ' Label52 is hidden on every redraw, and nothing in this procedure makes it visible again.
        Label52.Visible = False

        ' A pagno other than 1 or 2 matches neither block, which leaves every icon and lbld label
        ' hidden.
        If pagno = 1 Then
            ' Page 1 scans every entry from index 0. Ids that belong to page 2 match no Case and
            ' are skipped. When sens_total is 0 or less the loop body never runs.
            For i As Single = 0 To sens_total - 1
                ' From here until the end of the procedure, any runtime error in a statement is
                ' swallowed and execution moves on. A missing image index or an out-of-range array
                ' read therefore leaves that slot part-drawn instead of stopping the redraw.
                On Error Resume Next
                ' When the same id appears more than once, the later entry wins, because each Case
                ' writes to one fixed slot.
                Select Case sen_id(i)
                    ' i is a Single, so each array read converts it to an integer index. Counting
                    ' up by 1 from 0 keeps it a whole number, and a Single holds whole numbers
                    ' exactly up to 16,777,216. Select Case runs only the first matching Case, and
                    ' every Case value on this page is distinct.
                    Case 124
                        ' The status picks the image list: ImageList4 for UP, ImageList3 for
                        ' WARNING, ImageList2 for DOWN and ImageList1 for ND. The same index is
                        ' used in all four lists, so the four lists must keep the same component
                        ' at each index. For example, index 31 is this DVD row's icon in every
                        ' state.
                        If sen_status(i) = "UP" Then picu1.Image = ImageList4.Images.Item(31)
                        ' The four tests are separate If statements rather than ElseIf, so all
                        ' four are checked for each entry. Because the four strings differ, at
                        ' most one of them assigns an image.
                        If sen_status(i) = "WARNING" Then picu1.Image = ImageList3.Images.Item(31)
                        If sen_status(i) = "DOWN" Then picu1.Image = ImageList2.Images.Item(31)
                        ' With a duplicate id, the image and the text can come from different
                        ' entries. If id 124 appears first as UP and later with an unknown status,
                        ' picu1 keeps the UP image while lblm1 shows the later message.
                        If sen_status(i) = "ND" Then picu1.Image = ImageList1.Images.Item(31)
                        ' A status outside the four known strings sets no image. The slot is still
                        ' made visible and shows whichever image picu1 last held.
                        lbla1.Text = "PC DVD Diagnostics"
                        ' The message is copied as it stands. An empty sen_lmsg still shows the
                        ' row with its icon and name, next to a blank message.
                        lblm1.Text = sen_lmsg(i)
                        ' These three lines run even when an image lookup above failed, since
                        ' errors resume at the next statement. The row is then shown with the
                        ' image picu1 held before.
                        lbla1.Visible = True
                        lblm1.Visible = True
                        picu1.Visible = True
                    ' Worked case: an entry with id 125 and status DOWN matches only the third
                    ' test. picu2 gets image 23 of ImageList2, lbla2 gets the fixed-drive caption
                    ' and lblm2 gets that entry's message.
                    Case 125
                        If sen_status(i) = "UP" Then picu2.Image = ImageList4.Images.Item(23)
                        If sen_status(i) = "WARNING" Then picu2.Image = ImageList3.Images.Item(23)
                        If sen_status(i) = "DOWN" Then picu2.Image = ImageList2.Images.Item(23)
                        If sen_status(i) = "ND" Then picu2.Image = ImageList1.Images.Item(23)
                        lbla2.Text = "PC Fixed Drive Diagnostics"
                        lblm2.Text = sen_lmsg(i)
                        lbla2.Visible = True
                        lblm2.Visible = True
                        picu2.Visible = True
                    ' Ids 124 to 127 map to slots 1 to 4 in step, so id 126 lands in slot 3. The
                    ' Case for id 150 is where that pattern stops.
                    Case 126
                        If sen_status(i) = "UP" Then picu3.Image = ImageList4.Images.Item(8)
                        If sen_status(i) = "WARNING" Then picu3.Image = ImageList3.Images.Item(8)
                        If sen_status(i) = "DOWN" Then picu3.Image = ImageList2.Images.Item(8)
                        If sen_status(i) = "ND" Then picu3.Image = ImageList1.Images.Item(8)
                        lblm3.Text = sen_lmsg(i)
                        lbla3.Text = "PC Ethernet Diagnostics"
                        lbla3.Visible = True
                        lblm3.Visible = True
                        picu3.Visible = True
                    ' Image indexes do not follow the slots either: slot 3 uses 8 and slot 4 uses
                    ' 26. Each Case carries its own index, which must be checked against the image
                    ' lists and cannot be inferred from the slot number.
                    Case 127
                        If sen_status(i) = "UP" Then picu4.Image = ImageList4.Images.Item(26)
                        If sen_status(i) = "WARNING" Then picu4.Image = ImageList3.Images.Item(26)
                        If sen_status(i) = "DOWN" Then picu4.Image = ImageList2.Images.Item(26)
                        If sen_status(i) = "ND" Then picu4.Image = ImageList1.Images.Item(26)
                        lblm4.Text = sen_lmsg(i)
                        lbla4.Text = "PC Fan Diagnostics"
                        lbla4.Visible = True
                        lblm4.Visible = True
                        picu4.Visible = True
                    ' Ids are not in slot order. Id 150 fills slot 5 and id 151 fills slot 8, so
                    ' moving a row means changing the Case, not the id.
                    Case 150
                        ' Index 34 has to exist in all four lists. If only one list lacks it, only
                        ' the status that uses that list fails, for example WARNING alone. The
                        ' error is swallowed and the slot keeps its previous image.
                        If sen_status(i) = "UP" Then picu5.Image = ImageList4.Images.Item(34)
                        If sen_status(i) = "WARNING" Then picu5.Image = ImageList3.Images.Item(34)
                        If sen_status(i) = "DOWN" Then picu5.Image = ImageList2.Images.Item(34)
                        If sen_status(i) = "ND" Then picu5.Image = ImageList1.Images.Item(34)
                        lblm5.Text = sen_lmsg(i)
                        lbla5.Text = "PC FireWire Diagnostics"
                        lbla5.Visible = True
                        lblm5.Visible = True
                        picu5.Visible = True
                    ' No Case on this page or on page 2 matches 128, 130 or 132. Entries with
                    ' those ids are read but never drawn on either page.
                    Case 129
                        If sen_status(i) = "UP" Then picu6.Image = ImageList4.Images.Item(29)
                        If sen_status(i) = "WARNING" Then picu6.Image = ImageList3.Images.Item(29)
                        If sen_status(i) = "DOWN" Then picu6.Image = ImageList2.Images.Item(29)
                        If sen_status(i) = "ND" Then picu6.Image = ImageList1.Images.Item(29)
                        lblm6.Text = sen_lmsg(i)
                        lbla6.Text = "PC Heat Pipe Diagnostics"
                        lbla6.Visible = True
                        lblm6.Visible = True
                        picu6.Visible = True
                    ' Id 131 fills slot 7 with image 10. Page 2 puts id 152 in the same slot, so
                    ' what a slot shows depends on pagno.
                    Case 131
                        If sen_status(i) = "UP" Then picu7.Image = ImageList4.Images.Item(10)
                        If sen_status(i) = "WARNING" Then picu7.Image = ImageList3.Images.Item(10)
                        If sen_status(i) = "DOWN" Then picu7.Image = ImageList2.Images.Item(10)
                        If sen_status(i) = "ND" Then picu7.Image = ImageList1.Images.Item(10)
                        lblm7.Text = sen_lmsg(i)
                        lbla7.Text = "PC Keyboard Diagnostics"
                        lbla7.Visible = True
                        lblm7.Visible = True
                        picu7.Visible = True
                    ' Case order only decides which value is compared first. Every value differs,
                    ' so placing 151 between 131 and 133 changes nothing, and id 151 still fills
                    ' slot 8.
                    Case 151
                        If sen_status(i) = "UP" Then picu8.Image = ImageList4.Images.Item(38)
                        If sen_status(i) = "WARNING" Then picu8.Image = ImageList3.Images.Item(38)
                        If sen_status(i) = "DOWN" Then picu8.Image = ImageList2.Images.Item(38)
                        If sen_status(i) = "ND" Then picu8.Image = ImageList1.Images.Item(38)
                        lblm8.Text = sen_lmsg(i)
                        lbla8.Text = "PC IDE Diagnostics"
                        lbla8.Visible = True
                        lblm8.Visible = True
                        picu8.Visible = True
                    ' Id 133 fills slot 9 on page 1. On page 2 the same slot is used by id 123,
                    ' and a single call draws only one page, so the two never appear together.
                    Case 133
                        If sen_status(i) = "UP" Then picu9.Image = ImageList4.Images.Item(12)
                        If sen_status(i) = "WARNING" Then picu9.Image = ImageList3.Images.Item(12)
                        If sen_status(i) = "DOWN" Then picu9.Image = ImageList2.Images.Item(12)
                        If sen_status(i) = "ND" Then picu9.Image = ImageList1.Images.Item(12)
                        lblm9.Text = sen_lmsg(i)
                        lbla9.Text = "PC System Memory Diagnostics"
                        lbla9.Visible = True
                        lblm9.Visible = True
                        picu9.Visible = True
                    Case 134
                        If sen_status(i) = "UP" Then picu10.Image = ImageList4.Images.Item(11)
                        If sen_status(i) = "WARNING" Then picu10.Image = ImageList3.Images.Item(11)
                        If sen_status(i) = "DOWN" Then picu10.Image = ImageList2.Images.Item(11)
                        If sen_status(i) = "ND" Then picu10.Image = ImageList1.Images.Item(11)
                        lblm10.Text = sen_lmsg(i)
                        lbla10.Text = "PC Motherboard Diagnostics"
                        lbla10.Visible = True
                        lblm10.Visible = True
                        picu10.Visible = True
                    Case 135
                        ' Index 46 is the highest image index used on either page. Each of the
                        ' four image lists therefore needs at least 47 images for every row to get
                        ' its icon in every state.
                        If sen_status(i) = "UP" Then picu11.Image = ImageList4.Images.Item(46)
                        If sen_status(i) = "WARNING" Then picu11.Image = ImageList3.Images.Item(46)
                        If sen_status(i) = "DOWN" Then picu11.Image = ImageList2.Images.Item(46)
                        If sen_status(i) = "ND" Then picu11.Image = ImageList1.Images.Item(46)
                        lblm11.Text = sen_lmsg(i)
                        lbla11.Text = "PC Desktop Monitor Diagnostics"
                        lbla11.Visible = True
                        lblm11.Visible = True
                        picu11.Visible = True
                    Case 136
                        If sen_status(i) = "UP" Then picu12.Image = ImageList4.Images.Item(15)
                        If sen_status(i) = "WARNING" Then picu12.Image = ImageList3.Images.Item(15)
                        If sen_status(i) = "DOWN" Then picu12.Image = ImageList2.Images.Item(15)
                        If sen_status(i) = "ND" Then picu12.Image = ImageList1.Images.Item(15)
                        lblm12.Text = sen_lmsg(i)
                        lbla12.Text = "PC Parallel Diagnostics"
                        lbla12.Visible = True
                        lblm12.Visible = True
                        picu12.Visible = True
                    Case 137
                        If sen_status(i) = "UP" Then picu13.Image = ImageList4.Images.Item(20)
                        If sen_status(i) = "WARNING" Then picu13.Image = ImageList3.Images.Item(20)
                        If sen_status(i) = "DOWN" Then picu13.Image = ImageList2.Images.Item(20)
                        If sen_status(i) = "ND" Then picu13.Image = ImageList1.Images.Item(20)
                        lblm13.Text = sen_lmsg(i)
                        lbla13.Text = "PC P.C.I Diagnostics"
                        lbla13.Visible = True
                        lblm13.Visible = True
                        picu13.Visible = True
                    ' Slot 14 here shows id 138 with image 16. On page 2 the same slot shows id
                    ' 141 with image 18.
                    Case 138
                        If sen_status(i) = "UP" Then picu14.Image = ImageList4.Images.Item(16)
                        If sen_status(i) = "WARNING" Then picu14.Image = ImageList3.Images.Item(16)
                        If sen_status(i) = "DOWN" Then picu14.Image = ImageList2.Images.Item(16)
                        If sen_status(i) = "ND" Then picu14.Image = ImageList1.Images.Item(16)
                        lblm14.Text = sen_lmsg(i)
                        lbla14.Text = "PC PCMCIA Diagnostics"
                        lbla14.Visible = True
                        lblm14.Visible = True
                        picu14.Visible = True
                    Case 139
                        If sen_status(i) = "UP" Then picu15.Image = ImageList4.Images.Item(14)
                        If sen_status(i) = "WARNING" Then picu15.Image = ImageList3.Images.Item(14)
                        If sen_status(i) = "DOWN" Then picu15.Image = ImageList2.Images.Item(14)
                        If sen_status(i) = "ND" Then picu15.Image = ImageList1.Images.Item(14)
                        lblm15.Text = sen_lmsg(i)
                        lbla15.Text = "PC Pointing Diagnostics"
                        lbla15.Visible = True
                        lblm15.Visible = True
                        picu15.Visible = True
                    ' Here the text is set before the image. The order does not matter, because
                    ' every statement writes a separate property.
                    Case 140
                        lblm16.Text = sen_lmsg(i)
                        lbla16.Text = "PC Refrigeration Diagnostics"
                        If sen_status(i) = "UP" Then picu16.Image = ImageList4.Images.Item(43)
                        If sen_status(i) = "WARNING" Then picu16.Image = ImageList3.Images.Item(43)
                        If sen_status(i) = "DOWN" Then picu16.Image = ImageList2.Images.Item(43)
                        If sen_status(i) = "ND" Then picu16.Image = ImageList1.Images.Item(43)
                        ' With this Case, every slot from 1 to 16 has exactly one id on page 1. A
                        ' full set of these sixteen ids therefore fills the whole sheet.
                        lbla16.Visible = True
                        lblm16.Visible = True
                        picu16.Visible = True
                End Select
            Next i
            ' These counter captions are fixed strings and do not depend on sens_total or on how
            ' many rows were actually drawn.
            lblfirst.Text = "16"
            lbllast.Text = "32"
        End If

        ' The second page reuses the same sixteen slots with a different set of ids, so the sheet
        ' never holds more than sixteen rows at once.
        If pagno = 2 Then
            ' Every entry is scanned, as on page 1: a group scan stores its page-two ids from
            ' index 0 (scan_bios puts the CPU at 2).
            For i As Single = 0 To sens_total - 1
                ' As on page 1, errors are swallowed for the rest of the procedure.
                On Error Resume Next
                ' Page-one ids match no Case here and are skipped.
                Select Case sen_id(i)
                    ' Page 2 writes to the same picu1, lbla1 and lblm1 as page 1. The top of the
                    ' procedure reset only Visible, so this Case is what replaces the page-1 name,
                    ' message and image for slot 1.
                    Case 154
                        lblm1.Text = sen_lmsg(i)
                        lbla1.Text = "PC Wireless Diagnostics"
                        ' Same image-list rule as page 1: the list selects the state and the
                        ' shared index selects the component. Here index 37 is the wireless icon.
                        If sen_status(i) = "UP" Then picu1.Image = ImageList4.Images.Item(37)
                        If sen_status(i) = "WARNING" Then picu1.Image = ImageList3.Images.Item(37)
                        If sen_status(i) = "DOWN" Then picu1.Image = ImageList2.Images.Item(37)
                        If sen_status(i) = "ND" Then picu1.Image = ImageList1.Images.Item(37)
                        lbla1.Visible = True
                        lblm1.Visible = True
                        picu1.Visible = True
                    ' Worked case: an entry with id 142 and status WARNING sets picu2 to image 19
                    ' of ImageList3. On page 1 the same entry matches no Case, and slot 2 stays
                    ' hidden unless id 125 is also present.
                    Case 142
                        lblm2.Text = sen_lmsg(i)
                        lbla2.Text = "PC Serial Diagnostics"
                        If sen_status(i) = "UP" Then picu2.Image = ImageList4.Images.Item(19)
                        If sen_status(i) = "WARNING" Then picu2.Image = ImageList3.Images.Item(19)
                        If sen_status(i) = "DOWN" Then picu2.Image = ImageList2.Images.Item(19)
                        If sen_status(i) = "ND" Then picu2.Image = ImageList1.Images.Item(19)
                        lbla2.Visible = True
                        lblm2.Visible = True
                        picu2.Visible = True
                    Case 143
                        lblm3.Text = sen_lmsg(i)
                        lbla3.Text = "PC Sound Diagnostics"
                        If sen_status(i) = "UP" Then picu3.Image = ImageList4.Images.Item(25)
                        If sen_status(i) = "WARNING" Then picu3.Image = ImageList3.Images.Item(25)
                        If sen_status(i) = "DOWN" Then picu3.Image = ImageList2.Images.Item(25)
                        If sen_status(i) = "ND" Then picu3.Image = ImageList1.Images.Item(25)
                        lbla3.Visible = True
                        lblm3.Visible = True
                        picu3.Visible = True
                    ' Page 2 ids range from 109 to 159, which reaches both below and above the
                    ' page-1 ids. The page that shows an id is fixed by the Case block the id sits
                    ' in, not by its value.
                    Case 153
                        lblm4.Text = sen_lmsg(i)
                        lbla4.Text = "PC Video Diagnostics"
                        If sen_status(i) = "UP" Then picu4.Image = ImageList4.Images.Item(9)
                        If sen_status(i) = "WARNING" Then picu4.Image = ImageList3.Images.Item(9)
                        If sen_status(i) = "DOWN" Then picu4.Image = ImageList2.Images.Item(9)
                        If sen_status(i) = "ND" Then picu4.Image = ImageList1.Images.Item(9)
                        lbla4.Visible = True
                        lblm4.Visible = True
                        picu4.Visible = True
                    ' Slot 5 uses image 28 for id 145, where page 1 used image 34. If no entry has
                    ' id 145, slot 5 stays hidden and still holds the page-1 image.
                    Case 145
                        lblm5.Text = sen_lmsg(i)
                        lbla5.Text = "PC Temperature Diagnostics"
                        If sen_status(i) = "UP" Then picu5.Image = ImageList4.Images.Item(28)
                        If sen_status(i) = "WARNING" Then picu5.Image = ImageList3.Images.Item(28)
                        If sen_status(i) = "DOWN" Then picu5.Image = ImageList2.Images.Item(28)
                        If sen_status(i) = "ND" Then picu5.Image = ImageList1.Images.Item(28)
                        lbla5.Visible = True
                        lblm5.Visible = True
                        picu5.Visible = True
                    Case 146
                        lblm6.Text = sen_lmsg(i)
                        lbla6.Text = "PC USB Diagnostics"
                        If sen_status(i) = "UP" Then picu6.Image = ImageList4.Images.Item(24)
                        If sen_status(i) = "WARNING" Then picu6.Image = ImageList3.Images.Item(24)
                        If sen_status(i) = "DOWN" Then picu6.Image = ImageList2.Images.Item(24)
                        If sen_status(i) = "ND" Then picu6.Image = ImageList1.Images.Item(24)
                        lbla6.Visible = True
                        lblm6.Visible = True
                        picu6.Visible = True
                    Case 152
                        lblm7.Text = sen_lmsg(i)
                        lbla7.Text = "PC InfraRed Diagnostics"
                        If sen_status(i) = "UP" Then picu7.Image = ImageList4.Images.Item(27)
                        If sen_status(i) = "WARNING" Then picu7.Image = ImageList3.Images.Item(27)
                        If sen_status(i) = "DOWN" Then picu7.Image = ImageList2.Images.Item(27)
                        If sen_status(i) = "ND" Then picu7.Image = ImageList1.Images.Item(27)
                        lbla7.Visible = True
                        lblm7.Visible = True
                        picu7.Visible = True
                    ' Ids 121, 122 and 123 do not run in slot order: 122 fills slot 8, 123 fills
                    ' slot 9 and 121 fills slot 10.
                    Case 122
                        lblm8.Text = sen_lmsg(i)
                        lbla8.Text = "PC Battery Diagnostics"
                        If sen_status(i) = "UP" Then picu8.Image = ImageList4.Images.Item(22)
                        If sen_status(i) = "WARNING" Then picu8.Image = ImageList3.Images.Item(22)
                        If sen_status(i) = "DOWN" Then picu8.Image = ImageList2.Images.Item(22)
                        If sen_status(i) = "ND" Then picu8.Image = ImageList1.Images.Item(22)
                        lbla8.Visible = True
                        lblm8.Visible = True
                        picu8.Visible = True
                    Case 123
                        lblm9.Text = sen_lmsg(i)
                        lbla9.Text = "PC BIOS Diagnostics"
                        ' Index 0 is the first image in each list. The BIOS row gets its icon as
                        ' long as the list is not empty, while every other row needs a higher
                        ' index to exist.
                        If sen_status(i) = "UP" Then picu9.Image = ImageList4.Images.Item(0)
                        If sen_status(i) = "WARNING" Then picu9.Image = ImageList3.Images.Item(0)
                        If sen_status(i) = "DOWN" Then picu9.Image = ImageList2.Images.Item(0)
                        If sen_status(i) = "ND" Then picu9.Image = ImageList1.Images.Item(0)
                        lbla9.Visible = True
                        lblm9.Visible = True
                        picu9.Visible = True
                    Case 121
                        lblm10.Text = sen_lmsg(i)
                        lbla10.Text = "PC CPU Diagnostics"
                        If sen_status(i) = "UP" Then picu10.Image = ImageList4.Images.Item(7)
                        If sen_status(i) = "WARNING" Then picu10.Image = ImageList3.Images.Item(7)
                        If sen_status(i) = "DOWN" Then picu10.Image = ImageList2.Images.Item(7)
                        If sen_status(i) = "ND" Then picu10.Image = ImageList1.Images.Item(7)
                        lbla10.Visible = True
                        lblm10.Visible = True
                        picu10.Visible = True
                    ' 159 is the highest id drawn on either page. It fills slot 11 with image 40.
                    Case 159
                        lblm11.Text = sen_lmsg(i)
                        lbla11.Text = "PC Power Supply Diagnostics"
                        If sen_status(i) = "UP" Then picu11.Image = ImageList4.Images.Item(40)
                        If sen_status(i) = "WARNING" Then picu11.Image = ImageList3.Images.Item(40)
                        If sen_status(i) = "DOWN" Then picu11.Image = ImageList2.Images.Item(40)
                        If sen_status(i) = "ND" Then picu11.Image = ImageList1.Images.Item(40)
                        lbla11.Visible = True
                        lblm11.Visible = True
                        picu11.Visible = True
                    ' 109 is the lowest id drawn on either page, yet it fills slot 12 rather than
                    ' the first slot.
                    Case 109
                        lblm12.Text = sen_lmsg(i)
                        lbla12.Text = "PC Cache Memory Diagnostics"
                        If sen_status(i) = "UP" Then picu12.Image = ImageList4.Images.Item(41)
                        If sen_status(i) = "WARNING" Then picu12.Image = ImageList3.Images.Item(41)
                        If sen_status(i) = "DOWN" Then picu12.Image = ImageList2.Images.Item(41)
                        If sen_status(i) = "ND" Then picu12.Image = ImageList1.Images.Item(41)
                        lbla12.Visible = True
                        lblm12.Visible = True
                        picu12.Visible = True
                    Case 114
                        lblm13.Text = sen_lmsg(i)
                        lbla13.Text = "PC DMA Channel Diagnostics"
                        If sen_status(i) = "UP" Then picu13.Image = ImageList4.Images.Item(42)
                        If sen_status(i) = "WARNING" Then picu13.Image = ImageList3.Images.Item(42)
                        If sen_status(i) = "DOWN" Then picu13.Image = ImageList2.Images.Item(42)
                        If sen_status(i) = "ND" Then picu13.Image = ImageList1.Images.Item(42)
                        lbla13.Visible = True
                        lblm13.Visible = True
                        picu13.Visible = True
                    Case 141
                        lblm14.Text = sen_lmsg(i)
                        lbla14.Text = "PC SCSI Diagnostics"
                        If sen_status(i) = "UP" Then picu14.Image = ImageList4.Images.Item(18)
                        If sen_status(i) = "WARNING" Then picu14.Image = ImageList3.Images.Item(18)
                        If sen_status(i) = "DOWN" Then picu14.Image = ImageList2.Images.Item(18)
                        If sen_status(i) = "ND" Then picu14.Image = ImageList1.Images.Item(18)
                        lbla14.Visible = True
                        lblm14.Visible = True
                        picu14.Visible = True
                    ' Id 110 fills slot 15 with image 44, one below the 45 used by the final slot.
                    Case 110
                        lblm15.Text = sen_lmsg(i)
                        lbla15.Text = "PC SMBIOS Memory Diagnostics"
                        If sen_status(i) = "UP" Then picu15.Image = ImageList4.Images.Item(44)
                        If sen_status(i) = "WARNING" Then picu15.Image = ImageList3.Images.Item(44)
                        If sen_status(i) = "DOWN" Then picu15.Image = ImageList2.Images.Item(44)
                        If sen_status(i) = "ND" Then picu15.Image = ImageList1.Images.Item(44)
                        lbla15.Visible = True
                        lblm15.Visible = True
                        picu15.Visible = True
                    ' As on page 1, slot 16 ends the page. With this Case, every slot from 1 to 16
                    ' has exactly one page-2 id.
                    Case 112
                        lblm16.Text = sen_lmsg(i)
                        lbla16.Text = "PC Voltage Probe Diagnostics"
                        If sen_status(i) = "UP" Then picu16.Image = ImageList4.Images.Item(45)
                        If sen_status(i) = "WARNING" Then picu16.Image = ImageList3.Images.Item(45)
                        If sen_status(i) = "DOWN" Then picu16.Image = ImageList2.Images.Item(45)
                        If sen_status(i) = "ND" Then picu16.Image = ImageList1.Images.Item(45)
                        lbla16.Visible = True
                        lblm16.Visible = True
                        picu16.Visible = True
                End Select
            Next i
            ' On this page both counter captions show the same fixed value.
            lblfirst.Text = "32"
            lbllast.Text = "32"
        End If
    End Sub
#End Region

#End Region
End Class
