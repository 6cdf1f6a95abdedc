' Restores the form's custom checkbox state and resets two groups of image controls. ld_custom
' reads a settings file line by line and applies each line to the checkbox with the matching
' number, then calls save_custom once the reader is closed. brd_reset gives the eight ImageButtons
' one shared image and hides them, barreset gives 32 PictureBoxes their fixed images, and barroff
' hides those same 32 boxes. None of the three reset routines reads or writes the settings file.
' The bar routines split image and visibility between them, so a full reset of the bars needs
' both.
Imports System.IO
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Line N of csettings.ini drives CheckBoxN for N from 1 to 32. A box changes only when its
    ''' line is exactly "True" or "False", so other text, a blank line or a line past the end of the
    ''' file leaves that box as it was. For example, a file holding "True", "False", "yes" checks
    ''' CheckBox1, clears CheckBox2 and leaves CheckBox3 through CheckBox32 untouched. Lines after
    ''' the 32nd are never read.
    ''' </summary>
    Private Sub ld_custom()
        Try
            Dim boxstate As String
            ' The path is dpath plus a fixed file name. If the file is missing or cannot be
            ' opened, the exception goes to the empty handler at the end, so no box changes and
            ' save_custom is not called.
            Dim rd As StreamReader = My.Computer.FileSystem.OpenTextFileReader(dpath & "\csettings.ini")
            boxstate = rd.ReadLine()
            ' Debug.Print writes only in debug builds, and only the first line's value is echoed.
            Debug.Print(boxstate)
            ' Setting Checked raises the box's CheckedChanged event when the value differs, and
            ' that happens while rd still has the file open. Both tests fail when ReadLine returns
            ' Nothing at the end of the file.
            If boxstate = "True" Then Me.CheckBox1.Checked = True
            If boxstate = "False" Then Me.CheckBox1.Checked = False
            ' Each read advances one line, so the order of these blocks fixes which line belongs
            ' to which box. Inserting or removing a block shifts every box after it onto a
            ' different line.
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox2.Checked = True
            If boxstate = "False" Then Me.CheckBox2.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox3.Checked = True
            If boxstate = "False" Then Me.CheckBox3.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox4.Checked = True
            If boxstate = "False" Then Me.CheckBox4.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox5.Checked = True
            If boxstate = "False" Then Me.CheckBox5.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox6.Checked = True
            If boxstate = "False" Then Me.CheckBox6.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox7.Checked = True
            If boxstate = "False" Then Me.CheckBox7.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox8.Checked = True
            If boxstate = "False" Then Me.CheckBox8.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox9.Checked = True
            If boxstate = "False" Then Me.CheckBox9.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox10.Checked = True
            If boxstate = "False" Then Me.CheckBox10.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox11.Checked = True
            If boxstate = "False" Then Me.CheckBox11.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox12.Checked = True
            If boxstate = "False" Then Me.CheckBox12.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox13.Checked = True
            If boxstate = "False" Then Me.CheckBox13.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox14.Checked = True
            If boxstate = "False" Then Me.CheckBox14.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox15.Checked = True
            If boxstate = "False" Then Me.CheckBox15.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox16.Checked = True
            If boxstate = "False" Then Me.CheckBox16.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox17.Checked = True
            If boxstate = "False" Then Me.CheckBox17.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox18.Checked = True
            If boxstate = "False" Then Me.CheckBox18.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox19.Checked = True
            If boxstate = "False" Then Me.CheckBox19.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox20.Checked = True
            If boxstate = "False" Then Me.CheckBox20.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox21.Checked = True
            If boxstate = "False" Then Me.CheckBox21.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox22.Checked = True
            If boxstate = "False" Then Me.CheckBox22.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox23.Checked = True
            If boxstate = "False" Then Me.CheckBox23.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox24.Checked = True
            If boxstate = "False" Then Me.CheckBox24.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox25.Checked = True
            If boxstate = "False" Then Me.CheckBox25.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox26.Checked = True
            If boxstate = "False" Then Me.CheckBox26.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox27.Checked = True
            If boxstate = "False" Then Me.CheckBox27.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox28.Checked = True
            If boxstate = "False" Then Me.CheckBox28.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox29.Checked = True
            If boxstate = "False" Then Me.CheckBox29.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox30.Checked = True
            If boxstate = "False" Then Me.CheckBox30.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox31.Checked = True
            If boxstate = "False" Then Me.CheckBox31.Checked = False
            boxstate = rd.ReadLine()
            If boxstate = "True" Then Me.CheckBox32.Checked = True
            If boxstate = "False" Then Me.CheckBox32.Checked = False
            rd.Close()
            ' Under Mono a box's save while rd still held the file emptied it; this puts it back.
            save_custom()
        Catch : End Try
    End Sub
    ''' <summary>
    ''' Sets ImageButton0 through ImageButton7 to the same image from ImageListdiag and hides all
    ''' eight. ImageListdiag must hold at least four images, since index 3 is read for each button
    ''' and nothing here catches an out-of-range index.
    ''' </summary>
    Private Sub brd_reset()
        ImageButton0.Image = Me.ImageListdiag.Images(3)
        ImageButton1.Image = Me.ImageListdiag.Images(3)
        ImageButton2.Image = Me.ImageListdiag.Images(3)
        ImageButton3.Image = Me.ImageListdiag.Images(3)
        ImageButton4.Image = Me.ImageListdiag.Images(3)
        ImageButton5.Image = Me.ImageListdiag.Images(3)
        ImageButton6.Image = Me.ImageListdiag.Images(3)
        ImageButton7.Image = Me.ImageListdiag.Images(3)
        ' Hiding does not clear Image, so the image set above is what each button shows when it is
        ' made visible again.
        ImageButton0.Visible = False
        ImageButton1.Visible = False
        ImageButton2.Visible = False
        ImageButton3.Visible = False
        ImageButton4.Visible = False
        ImageButton5.Visible = False
        ImageButton6.Visible = False
        ImageButton7.Visible = False
    End Sub
    ''' <summary>
    ''' Gives each of the 32 PictureBoxes its own fixed entry from ImageList1 without touching
    ''' visibility. The indexes do not follow the boxes' numbers and no two boxes share one, so if
    ''' the image list is reordered, each line must be checked on its own.
    ''' </summary>
    Private Sub barreset()

        ' The highest index used is 46, so ImageList1 must hold at least 47 images or the lookup
        ' throws, and nothing here catches it.
        PictureBox41.Image = Me.ImageList1.Images(41)
        PictureBox42.Image = Me.ImageList1.Images(42)
        ' PictureBox45 takes index 44 and PictureBox40 takes 45, so box number and image index do
        ' not track each other even in this first group.
        PictureBox45.Image = Me.ImageList1.Images(44)
        PictureBox40.Image = Me.ImageList1.Images(45)
        PictureBox43.Image = Me.ImageList1.Images(43)
        PictureBox44.Image = Me.ImageList1.Images(18)
        PictureBox23.Image = Me.ImageList1.Images(27)
        PictureBox8.Image = Me.ImageList1.Images(22)
        PictureBox9.Image = Me.ImageList1.Images(0)
        PictureBox10.Image = Me.ImageList1.Images(31)
        PictureBox15.Image = Me.ImageList1.Images(7)
        PictureBox16.Image = Me.ImageList1.Images(23)
        PictureBox17.Image = Me.ImageList1.Images(8)
        PictureBox18.Image = Me.ImageList1.Images(26)
        PictureBox19.Image = Me.ImageList1.Images(34)
        PictureBox20.Image = Me.ImageList1.Images(29)
        PictureBox21.Image = Me.ImageList1.Images(10)
        PictureBox31.Image = Me.ImageList1.Images(12)
        PictureBox24.Image = Me.ImageList1.Images(11)
        PictureBox25.Image = Me.ImageList1.Images(46)
        PictureBox26.Image = Me.ImageList1.Images(15)
        PictureBox27.Image = Me.ImageList1.Images(20)
        PictureBox28.Image = Me.ImageList1.Images(16)
        PictureBox29.Image = Me.ImageList1.Images(14)
        PictureBox32.Image = Me.ImageList1.Images(19)
        PictureBox33.Image = Me.ImageList1.Images(25)
        PictureBox36.Image = Me.ImageList1.Images(9)
        PictureBox34.Image = Me.ImageList1.Images(28)
        PictureBox35.Image = Me.ImageList1.Images(24)
        PictureBox37.Image = Me.ImageList1.Images(37)
        PictureBox30.Image = Me.ImageList1.Images(40)
        PictureBox22.Image = Me.ImageList1.Images(38)
    End Sub
    ''' <summary>
    ''' Hides the same 32 PictureBoxes that barreset gives images to, in the same order, and leaves
    ''' their images as they are. The two routines change different properties, so calling them in
    ''' either order leaves the boxes hidden with their default images.
    ''' </summary>
    Private Sub barroff()
        PictureBox41.Visible = False
        PictureBox42.Visible = False
        PictureBox45.Visible = False
        PictureBox40.Visible = False
        PictureBox43.Visible = False
        PictureBox44.Visible = False
        PictureBox23.Visible = False
        PictureBox8.Visible = False
        PictureBox9.Visible = False
        PictureBox10.Visible = False
        PictureBox15.Visible = False
        PictureBox16.Visible = False
        PictureBox17.Visible = False
        PictureBox18.Visible = False
        PictureBox19.Visible = False
        PictureBox20.Visible = False
        PictureBox21.Visible = False
        PictureBox31.Visible = False
        PictureBox24.Visible = False
        PictureBox25.Visible = False
        PictureBox26.Visible = False
        PictureBox27.Visible = False
        PictureBox28.Visible = False
        PictureBox29.Visible = False
        PictureBox32.Visible = False
        PictureBox33.Visible = False
        PictureBox36.Visible = False
        PictureBox34.Visible = False
        PictureBox35.Visible = False
        PictureBox37.Visible = False
        PictureBox30.Visible = False
        PictureBox22.Visible = False
    End Sub
End Class
