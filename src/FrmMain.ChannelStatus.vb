Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the result of one channel of one component. prname picks the component block, fn is
    ''' the channel number from 0, and ststate picks the icon. The blocks are separate Ifs, but a
    ''' name matches at most one of them. If prname matches no block, or fn has no branch in its
    ''' block, nothing changes. The exceptions are POWER, BIOS, CPU, BATTERY and PBATTERY, which
    ''' change the picture for any fn. It sets form controls, so it must run on the thread that
    ''' created the form, as Windows Forms requires.
    ''' </summary>
    Private Sub dststatus(prname As String, ststate As Integer, fn As Integer)


        ' In DMA, channel fn goes to the ImageButton with the same number, for channels 0 to 7.
        ' Each branch hides the buttons above fn and leaves the ones below as they were. So a run
        ' of channels 0, 1, 2 ends with buttons 0 to 2 shown. A later fn = 0 hides all of them
        ' again.
        If prname = "DMA" Then
            ' Each channel has its own picture, so the panel always shows the picture of the last
            ' reported channel.
            If fn = 0 Then
                ' Assigning BackgroundImage replaces whatever picture the panel had, including one
                ' set for a different component. For example, DMA channel 3 followed by a POWER
                ' call with fn = 1 leaves DMA buttons 0 to 3 on screen over the POWER picture.
                Panel11.BackgroundImage = My.Resources.scr_2_dma1d
                ' Image index 3 is set first as the default, and only ststate 10, 2 or 1 replace
                ' it. Any other value, such as 0, 5 or a negative number, keeps index 3. The three
                ' overrides must stay after this line, or every channel would show index 3.
                ImageButton0.Image = ImageListdiag.Images(3)
                ' The three overrides are separate If statements, not an ElseIf chain. Since
                ' ststate can equal only one of 10, 2 and 1, at most one fires, and their order
                ' does not change the result. For ststate = 2 the first and third tests fail and
                ' the middle one sets index 2.
                If ststate = 10 Then ImageButton0.Image = ImageListdiag.Images(0)
                ' Every branch below repeats these four lines for its own button. Each branch
                ' holds its own copy, so a new ststate value or a changed icon has to be added in
                ' every branch separately.
                If ststate = 2 Then ImageButton0.Image = ImageListdiag.Images(2)
                ' For ststate 1 and 2 the icon index equals ststate, while 10 maps to index 0. The
                ' one index a known ststate never produces is 3.
                If ststate = 1 Then ImageButton0.Image = ImageListdiag.Images(1)
                ' ImageButton6 is set apart from the others, but it follows the same rule: it is
                ' hidden whenever fn is below 6.
                ImageButton6.Visible = False
                ' A DMA fn = 0 call gives all eight buttons an explicit visibility, so it resets
                ' the row. Only ImageButton0 stays visible, even if an earlier call for another
                ' component had shown buttons 4 to 7.
                ImageButton0.Visible = True
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                ' Each label pairs with the button of the same number. Its text gives the channel
                ' number, which in DMA equals the button number. Labels of other buttons keep
                ' whatever text an earlier call gave them.
                lblbut0.Text = "Channel 0"
            End If
            ' ImageButton0 is not touched here, so channel 0's button stays as the previous call
            ' left it.
            If fn = 1 Then
                ' After the run 0, 1, ImageButton0 carries the icon from the channel 0 call and
                ' ImageButton1 the icon from this call. If channel 0 was not reported first,
                ' ImageButton0 keeps whatever visibility and icon an earlier component gave it.
                Panel11.BackgroundImage = My.Resources.scr_2_dma2d
                ImageButton1.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton1.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton1.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton1.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton1.Visible = True
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut1.Text = "Channel 1"
            End If
            If fn = 2 Then
                Panel11.BackgroundImage = My.Resources.scr_2_dma3d
                ImageButton2.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton2.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton2.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton2.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton2.Visible = True
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut2.Text = "Channel 2"
            End If
            If fn = 3 Then
                Panel11.BackgroundImage = My.Resources.scr_2_dma4d
                ImageButton3.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton3.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton3.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton3.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton3.Visible = True
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut3.Text = "Channel 3"
            End If
            If fn = 4 Then
                Panel11.BackgroundImage = My.Resources.scr_2_dma5d
                ImageButton4.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton4.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton4.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton4.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut4.Text = "Channel 4"
            End If
            ' Calls need not arrive in channel order, but the result depends on it. The sequence 5
            ' then 2 ends with ImageButton5 hidden, because the fn = 2 branch hides buttons 3 to 7
            ' after ImageButton5 was shown.
            If fn = 5 Then
                Panel11.BackgroundImage = My.Resources.scr_2_dma6d
                ImageButton5.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton5.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton5.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton5.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton5.Visible = True
                ImageButton7.Visible = False
                ' Clicking ImageButton5 while label1132 reads DMA passes ci = 5 to updatestatus
                ' and then copies this text into Label1. The caption "Channel 5" and the detail
                ' panel therefore refer to the same number.
                lblbut5.Text = "Channel 5"
            End If
            ' Buttons 0 to 5 are not touched, so those shown by earlier channels stay on screen.
            If fn = 6 Then
                Panel11.BackgroundImage = My.Resources.scr_2_dma7d
                ImageButton6.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton6.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton6.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton6.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton7.Visible = False
                ' For DMA, ImageButton6's click handler likewise passes ci = 6 and copies lblbut6,
                ' so the button, its label and the detail index all carry channel 6.
                lblbut6.Text = "Channel 6"
            End If
            ' Nothing is hidden for the last channel. The buttons on screen are those left by
            ' earlier calls plus ImageButton7.
            If fn = 7 Then
                Panel11.BackgroundImage = My.Resources.scr_2_dma8d
                ImageButton7.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton7.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton7.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton7.Image = ImageListdiag.Images(1)
                ImageButton7.Visible = True
                ' For DMA, ImageButton7's click handler passes ci = 7, which matches this label.
                ' Channel 7's details are reached through this button.
                lblbut7.Text = "Channel 7"
            End If
        End If

        ' REFR has one channel, and it is shown on ImageButton5. So lblbut5 reads "Channel 0" even
        ' though the button is number 5. Any fn other than 0 changes nothing.
        If prname = "REFR" Then
            ' Unlike POWER, BIOS, CPU, BATTERY and PBATTERY, REFR sets its picture only inside the
            ' fn = 0 test. A REFR call with fn = 1 therefore leaves even the background unchanged.
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_ref1d
                ImageButton5.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton5.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton5.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton5.Image = ImageListdiag.Images(1)
                ' Every button other than ImageButton5 is hidden, so after a REFR call only one
                ' button shows, whichever component came before.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = True
                ImageButton7.Visible = False
                ' For REFR, ImageButton5's click handler passes ci = 0, which matches this
                ' "Channel 0" text. Here the button number and the index it selects differ by
                ' five.
                lblbut5.Text = "Channel 0"
            End If

        End If

        ' VOLTP follows the DMA layout: channel fn on ImageButton fn, buttons below fn untouched,
        ' buttons above fn hidden.
        If prname = "VOLTP" Then
            ' Apart from the pictures, every VOLTP branch repeats the DMA branch with the same fn
            ' line for line. A change to the DMA layout is not picked up here and has to be made
            ' in this block too.
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_voltp1d
                ImageButton0.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton0.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton0.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton0.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ' As in DMA, fn = 0 writes all eight visibilities and so wipes any row left by an
                ' earlier component, leaving ImageButton0 alone.
                ImageButton0.Visible = True
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut0.Text = "Channel 0"
            End If
            If fn = 1 Then
                Panel11.BackgroundImage = My.Resources.scr_2_voltp2d
                ImageButton1.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton1.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton1.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton1.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton1.Visible = True
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut1.Text = "Channel 1"
            End If
            If fn = 2 Then
                Panel11.BackgroundImage = My.Resources.scr_2_voltp3d
                ImageButton2.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton2.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton2.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton2.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton2.Visible = True
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut2.Text = "Channel 2"
            End If
            If fn = 3 Then
                Panel11.BackgroundImage = My.Resources.scr_2_voltp4d
                ImageButton3.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton3.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton3.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton3.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton3.Visible = True
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut3.Text = "Channel 3"
            End If
            If fn = 4 Then
                Panel11.BackgroundImage = My.Resources.scr_2_voltp5d
                ImageButton4.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton4.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton4.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton4.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut4.Text = "Channel 4"
            End If
            If fn = 5 Then
                Panel11.BackgroundImage = My.Resources.scr_2_voltp6d
                ImageButton5.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton5.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton5.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton5.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton5.Visible = True
                ImageButton7.Visible = False
                ' For VOLTP, ImageButton5's click handler passes ci = 5, the same index it uses
                ' for DMA and CMEM, so this label and the details it opens agree.
                lblbut5.Text = "Channel 5"
            End If
            If fn = 6 Then
                Panel11.BackgroundImage = My.Resources.scr_2_voltp7d
                ImageButton6.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton6.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton6.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton6.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton7.Visible = False
                ' For VOLTP, ImageButton6's click handler passes ci = 6, which matches "Channel
                ' 6".
                lblbut6.Text = "Channel 6"
            End If
            If fn = 7 Then
                Panel11.BackgroundImage = My.Resources.scr_2_voltp8d
                ImageButton7.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton7.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton7.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton7.Image = ImageListdiag.Images(1)
                ImageButton7.Visible = True
                ' For VOLTP, ImageButton7's click handler passes ci = 7, which matches this label.
                lblbut7.Text = "Channel 7"
            End If
        End If

        ' CMEM follows the DMA layout: channel fn on ImageButton fn, buttons below fn untouched,
        ' buttons above fn hidden.
        If prname = "CMEM" Then
            ' CMEM is a third copy of the DMA layout that differs only in its pictures. DMA, VOLTP
            ' and CMEM have to be kept in step by hand.
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_cache1d
                ImageButton0.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton0.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton0.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton0.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ' Only ImageButton0 is left visible, so a CMEM run that starts at channel 0 begins
                ' from a single button, whatever another component showed.
                ImageButton0.Visible = True
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut0.Text = "Channel 0"
            End If
            If fn = 1 Then
                Panel11.BackgroundImage = My.Resources.scr_2_cache2d
                ImageButton1.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton1.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton1.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton1.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton1.Visible = True
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut1.Text = "Channel 1"
            End If
            If fn = 2 Then
                Panel11.BackgroundImage = My.Resources.scr_2_cache3d
                ImageButton2.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton2.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton2.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton2.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton2.Visible = True
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut2.Text = "Channel 2"
            End If
            If fn = 3 Then
                Panel11.BackgroundImage = My.Resources.scr_2_cache4d
                ImageButton3.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton3.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton3.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton3.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton3.Visible = True
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut3.Text = "Channel 3"
            End If
            If fn = 4 Then
                Panel11.BackgroundImage = My.Resources.scr_2_cache5d
                ImageButton4.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton4.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton4.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton4.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut4.Text = "Channel 4"
            End If
            If fn = 5 Then
                Panel11.BackgroundImage = My.Resources.scr_2_cache6d
                ImageButton5.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton5.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton5.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton5.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton5.Visible = True
                ImageButton7.Visible = False
                ' For CMEM, ImageButton5's click handler also uses ci = 5, so this label names the
                ' same channel whose details it opens.
                lblbut5.Text = "Channel 5"
            End If
            If fn = 6 Then
                Panel11.BackgroundImage = My.Resources.scr_2_cache7d
                ImageButton6.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton6.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton6.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton6.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton7.Visible = False
                ' For CMEM, ImageButton6's click handler uses ci = 6, which matches this label.
                lblbut6.Text = "Channel 6"
            End If
            If fn = 7 Then
                Panel11.BackgroundImage = My.Resources.scr_2_cache8d
                ImageButton7.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton7.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton7.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton7.Image = ImageListdiag.Images(1)
                ImageButton7.Visible = True
                ' For CMEM, ImageButton7's click handler uses ci = 7, which matches this label.
                lblbut7.Text = "Channel 7"
            End If
        End If


        ' The picture is set before fn is checked, so any fn changes it. Only fn = 0 updates and
        ' shows a button, here ImageButton3.
        If prname = "POWER" Then
            ' For example, dststatus("POWER", 2, 3) runs only this line. The panel shows the POWER
            ' picture while every button, icon and label keeps the state an earlier call left.
            Panel11.BackgroundImage = My.Resources.scr_2_psud
            If fn = 0 Then
                ImageButton3.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton3.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton3.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton3.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ' ImageButton3 is the only button left visible, so after a POWER fn = 0 call the
                ' row holds a single button, whatever was shown before.
                ImageButton3.Visible = True
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                ' The label reads "Channel 0" although the button is number 3, because its text
                ' follows the channel, not the button.
                lblbut3.Text = "Channel 0"
            End If
        End If


        ' The picture is set before fn is checked, so any fn changes it. Only fn = 0 updates
        ' ImageButton7.
        If prname = "BIOS" Then
            ' As with POWER, a BIOS call with any fn, for example fn = 4, swaps the picture but
            ' skips the button updates below.
            Panel11.BackgroundImage = My.Resources.scr_2_biosd
            If fn = 0 Then
                ImageButton7.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton7.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton7.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton7.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = True
                ' For BIOS, ImageButton7's click handler passes ci = 0 and then copies this text
                ' into Label1, so the caption reads "Channel 0" over the details at index 0.
                lblbut7.Text = "Channel 0"
            End If
        End If


        ' The picture is set before fn is checked, so any fn changes it. Only fn = 0 updates
        ' ImageButton6.
        If prname = "CPU" Then
            ' The CPU picture is set for any fn. With fn other than 0 the buttons are untouched,
            ' so a CPU call with fn = 1 can leave another component's buttons over the CPU
            ' picture.
            Panel11.BackgroundImage = My.Resources.scr_2_cpud
            If fn = 0 Then
                ImageButton6.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton6.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton6.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton6.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                ' For CPU, ImageButton6's click handler passes ci = 0, which matches this label.
                lblbut6.Text = "Channel 0"
            End If
        End If


        ' The picture is set before fn is checked, so any fn changes it. Only fn = 0 updates
        ' ImageButton4.
        If prname = "BATTERY" Then
            ' BATTERY and PBATTERY both land on ImageButton4 and both set lblbut4 to "Channel 0",
            ' so whichever of them runs last decides the icon.
            Panel11.BackgroundImage = My.Resources.scr_2_batteryd
            If fn = 0 Then
                ImageButton4.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton4.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton4.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton4.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut4.Text = "Channel 0"
            End If
        End If


        ' PBATTERY gives the same result as BATTERY: the same picture, ImageButton4 and lblbut4.
        If prname = "PBATTERY" Then
            ' This block is a separate copy of the BATTERY block rather than a shared one. A
            ' change to the BATTERY layout has to be repeated here for PBATTERY to follow.
            Panel11.BackgroundImage = My.Resources.scr_2_batteryd
            If fn = 0 Then
                ImageButton4.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton4.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton4.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton4.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut4.Text = "Channel 0"
            End If
        End If

        ' CD channels 0, 1 and 2 go to ImageButton3, ImageButton5 and ImageButton7. The button
        ' number is not the channel number, so each label is set from fn.
        If prname = "CD" Then
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_cd1d
                ImageButton3.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton3.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton3.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton3.Image = ImageListdiag.Images(1)
                ' This fn = 0 branch writes all eight visibilities, so a CD run that starts at
                ' channel 0 begins with only ImageButton3 shown.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = True
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut3.Text = "Channel 0"
            End If


            ' ImageButton3 is not touched, so channel 0's button stays visible after a run that
            ' starts at channel 0.
            If fn = 1 Then
                ' In the run 0, 1, the first call shows ImageButton3 and this call adds
                ' ImageButton5 without touching ImageButton3. Both end up visible, each with its
                ' own call's icon.
                Panel11.BackgroundImage = My.Resources.scr_2_cd2d
                ImageButton5.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton5.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton5.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton5.Image = ImageListdiag.Images(1)
                ' ImageButton7 is hidden here, so if channel 2 was reported before channel 1, its
                ' button disappears until the next fn = 2 call.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = True
                ImageButton7.Visible = False
                ' For CD, ImageButton5's click handler passes ci = 1, which matches "Channel 1",
                ' so the detail panel opens the channel this label names.
                lblbut5.Text = "Channel 1"
            End If
            ' ImageButton3 and ImageButton5 are not touched, so the buttons of channels 0 and 1
            ' stay as earlier calls left them.
            If fn = 2 Then
                Panel11.BackgroundImage = My.Resources.scr_2_cd3d
                ImageButton7.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton7.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton7.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton7.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton4.Visible = False
                ImageButton7.Visible = True
                ' For CD, ImageButton7's click handler passes ci = 2, which matches this label.
                lblbut7.Text = "Channel 2"
            End If
        End If

        ' FAN channels 0 to 3 go to ImageButton6, ImageButton7, ImageButton5 and ImageButton0.
        ' Channels 0 and 1 use the same picture. Each later channel leaves the buttons of the
        ' earlier channels untouched.
        If prname = "FAN" Then

            ' Channels 0 and 1 both set the fan2d picture, so the background alone does not tell
            ' which of the two was reported last. Channels 2 and 3 switch to their own pictures.
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_fan2d
                ImageButton6.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton6.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton6.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton6.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                ' For FAN, ImageButton6's click handler passes ci = 0, which matches this label.
                lblbut6.Text = "Channel 0"
            End If
            ' ImageButton6 is not touched, so channel 0's button keeps its earlier visibility and
            ' icon.
            If fn = 1 Then
                Panel11.BackgroundImage = My.Resources.scr_2_fan2d
                ImageButton7.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton7.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton7.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton7.Image = ImageListdiag.Images(1)
                ' ImageButton6 is left out of the hiding list, so the sequence 0, 1 ends with
                ' ImageButton6 and ImageButton7 both visible.
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = True
                ' For FAN, ImageButton7's click handler passes ci = 1, which matches this label
                ' although the button is number 7.
                lblbut7.Text = "Channel 1"
            End If
            ' ImageButton6 and ImageButton7 are not touched, so channels 0 and 1 keep their
            ' buttons.
            If fn = 2 Then
                Panel11.BackgroundImage = My.Resources.scr_2_fan3d
                ImageButton5.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton5.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton5.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton5.Image = ImageListdiag.Images(1)
                ' After the run 0, 1, 2, buttons 5, 6 and 7 are all visible, because neither
                ' ImageButton6 nor ImageButton7 has its visibility written here.
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = True
                ' For FAN, ImageButton5's click handler passes ci = 2, which matches this label.
                lblbut5.Text = "Channel 2"
            End If
            ' ImageButton5, ImageButton6 and ImageButton7 are not touched, so the buttons of
            ' channels 0 to 2 stay as earlier calls left them.
            If fn = 3 Then
                Panel11.BackgroundImage = My.Resources.scr_2_fand
                ImageButton0.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton0.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton0.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton0.Image = ImageListdiag.Images(1)
                ' After the full run 0 to 3, buttons 0, 5, 6 and 7 are visible. ImageButton1 to
                ' ImageButton4 are hidden by this branch.
                ImageButton0.Visible = True
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ' ImageButton0 carries channel 3, so lblbut0 reads "Channel 3" even though it sits
                ' on the lowest-numbered button.
                lblbut0.Text = "Channel 3"
            End If
        End If


        ' ETHERNET channels 0 to 3 go to ImageButton4, ImageButton3, ImageButton2 and
        ' ImageButton5. Each later channel hides the buttons it does not use but leaves the
        ' earlier channels' buttons untouched.
        If prname = "ETHERNET" Then
            ' ETHERNET fn = 0 writes all eight visibilities, so a run that starts at channel 0
            ' begins with ImageButton4 alone.
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_ethernet1d
                ImageButton4.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton4.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton4.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton4.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut4.Text = "Channel 0"
            End If
            ' ImageButton4 is not touched, so channel 0's button stays as the previous call left
            ' it.
            If fn = 1 Then
                Panel11.BackgroundImage = My.Resources.scr_2_ethernet2d
                ImageButton3.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton3.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton3.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton3.Image = ImageListdiag.Images(1)
                ' ImageButton4 is missing from this list, which is why channel 0's button
                ' survives. ImageButton2 is hidden, so a channel 2 reported earlier disappears
                ' until it is reported again.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut3.Text = "Channel 1"
            End If
            ' ImageButton3 and ImageButton4 are not touched, so the buttons of channels 0 and 1
            ' stay as earlier calls left them.
            If fn = 2 Then
                Panel11.BackgroundImage = My.Resources.scr_2_ethernet3d
                ImageButton2.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton2.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton2.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton2.Image = ImageListdiag.Images(1)
                ' ImageButton2 is shown while 0, 1, 5, 6 and 7 are hidden, so the run 0, 1, 2
                ' leaves buttons 2, 3 and 4 visible.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut2.Text = "Channel 2"
            End If

            ' ImageButton2, ImageButton3 and ImageButton4 are not touched, so the buttons of
            ' channels 0 to 2 stay as earlier calls left them.
            If fn = 3 Then
                Panel11.BackgroundImage = My.Resources.scr_2_ethernetd
                ImageButton5.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton5.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton5.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton5.Image = ImageListdiag.Images(1)
                ' After the run 0 to 3, buttons 2 to 5 are visible and buttons 0, 1, 6 and 7 are
                ' hidden.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton5.Visible = True
                ImageButton7.Visible = False
                ' For ETHERNET, ImageButton5's click handler passes ci = 3, which matches this
                ' label. The handlers of buttons 6 and 7 do not list ETHERNET.
                lblbut5.Text = "Channel 3"
            End If
        End If

        ' 1394 channels 0 to 3 go to ImageButton2 through ImageButton5 in order. The button number
        ' is always two more than fn, for example fn = 3 on ImageButton5.
        If prname = "1394" Then

            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_firewrire1d
                ImageButton2.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton2.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton2.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton2.Image = ImageListdiag.Images(1)
                ' Every button except ImageButton2 is hidden, so a 1394 run that starts at channel
                ' 0 shows one button.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = True
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut2.Text = "Channel 0"
            End If
            ' ImageButton2 is not touched, so channel 0's button stays as the previous call left
            ' it.
            If fn = 1 Then
                Panel11.BackgroundImage = My.Resources.scr_2_firewrire2d
                ImageButton3.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton3.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton3.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton3.Image = ImageListdiag.Images(1)
                ' ImageButton2 is not in this list, so the run 0, 1 shows buttons 2 and 3.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton3.Visible = True
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut3.Text = "Channel 1"
            End If
            ' ImageButton2 and ImageButton3 are not touched, so channels 0 and 1 keep their
            ' buttons.
            If fn = 2 Then
                Panel11.BackgroundImage = My.Resources.scr_2_firewrire3d
                ImageButton4.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton4.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton4.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton4.Image = ImageListdiag.Images(1)
                ' The run 0, 1, 2 shows buttons 2 to 4. ImageButton5 stays hidden until channel 3
                ' is reported.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut4.Text = "Channel 2"
            End If
            ' ImageButton2 to ImageButton4 are not touched, so the buttons of channels 0 to 2 stay
            ' as earlier calls left them.
            If fn = 3 Then
                Panel11.BackgroundImage = My.Resources.scr_2_firewrire4d
                ImageButton5.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton5.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton5.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton5.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton5.Visible = True
                ImageButton7.Visible = False
                ' For 1394, ImageButton5's click handler passes ci = 3, the same index it gives
                ' ETHERNET, which matches this label.
                lblbut5.Text = "Channel 3"
            End If
        End If

        ' HEATPIPE has one channel, shown on ImageButton6. Any other fn changes nothing.
        If prname = "HEATPIPE" Then
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_heatpiped
                ImageButton6.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton6.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton6.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton6.Image = ImageListdiag.Images(1)
                ' Only ImageButton6 is left visible, so a HEATPIPE call clears any buttons an
                ' earlier component showed.
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                ' For HEATPIPE, ImageButton6's click handler passes ci = 0, which matches this
                ' label.
                lblbut6.Text = "Channel 0"
            End If
        End If


        ' KEYBOARD channels 0 and 1 go to ImageButton2 and ImageButton3, each with its own
        ' picture.
        If prname = "KEYBOARD" Then
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_keyd
                ImageButton2.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton2.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton2.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton2.Image = ImageListdiag.Images(1)
                ' A KEYBOARD channel 0 call clears the row down to ImageButton2 alone. A later
                ' channel 1 call adds ImageButton3.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = True
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut2.Text = "Channel 0"
            End If
            ' ImageButton2 is not touched, so channel 0's button stays as the previous call left
            ' it.
            If fn = 1 Then
                Panel11.BackgroundImage = My.Resources.scr_2_key2d
                ImageButton3.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton3.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton3.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton3.Image = ImageListdiag.Images(1)
                ' ImageButton2 is not in this list, so after the run 0, 1 buttons 2 and 3 are
                ' visible. KEYBOARD has no branch for fn above 1.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton3.Visible = True
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut3.Text = "Channel 1"
            End If
        End If


        ' IDECON and SCSI share one layout: channels 0, 1 and 2 go to ImageButton4, ImageButton6
        ' and ImageButton7.
        If prname = "IDECON" Or prname = "SCSI" Then
            ' One block with Or gives IDECON and SCSI the same pictures and buttons. The click
            ' handlers treat them alike: ImageButton6 passes ci = 1 and ImageButton7 passes ci = 2
            ' for both names.
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_ide1d
                ImageButton4.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton4.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton4.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton4.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut4.Text = "Channel 0"
            End If
            ' ImageButton4 is set visible again here, so channel 0's button comes back even if a
            ' call in between hid it. Its icon is still the one from the last channel 0 call.
            If fn = 1 Then
                Panel11.BackgroundImage = My.Resources.scr_2_ide2d
                ImageButton6.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton6.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton6.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton6.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                ' For IDECON and SCSI, ImageButton6's click handler passes ci = 1, which matches
                ' this label.
                lblbut6.Text = "Channel 1"
            End If
            ' ImageButton4 and ImageButton6 are not touched, so the buttons of channels 0 and 1
            ' stay as earlier calls left them.
            If fn = 2 Then
                Panel11.BackgroundImage = My.Resources.scr_2_ide3d
                ImageButton7.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton7.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton7.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton7.Image = ImageListdiag.Images(1)
                ' This branch writes the visibility of neither ImageButton4 nor ImageButton6, so
                ' the run 0, 1, 2 ends with buttons 4, 6 and 7 visible.
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = True
                ' For IDECON and SCSI, ImageButton7's click handler passes ci = 2, which matches
                ' this label.
                lblbut7.Text = "Channel 2"
            End If
        End If

        ' INFRARED has one channel, whose result goes to ImageButton2. Any other fn changes
        ' nothing.
        If prname = "INFRARED" Then
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_ird
                ImageButton2.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton2.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton2.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton2.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ' ImageButton2 is the only button left visible after an INFRARED call.
                ImageButton2.Visible = True
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut2.Text = "Channel 0"
            End If
        End If

        ' PCMCIA has one channel, on ImageButton5. Unlike the other fn = 0 branches, this one does
        ' not set ImageButton6 or ImageButton7. Both keep the visibility that an earlier call,
        ' possibly for another component, gave them.
        If prname = "PCMCIA" Then
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_pcmciad
                ImageButton5.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton5.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton5.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton5.Image = ImageListdiag.Images(1)
                ' For example, a PCMCIA call after a DMA run through channel 7 leaves those two
                ' DMA buttons, ImageButton6 and ImageButton7, visible beside ImageButton5.
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = True
                ' For PCMCIA, ImageButton5's click handler passes ci = 0, which matches this
                ' label.
                lblbut5.Text = "Channel 0"
            End If
        End If


        ' POINTING channels 0 and 1 go to ImageButton2 and ImageButton3, each with its own
        ' picture.
        If prname = "POINTING" Then
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_msd
                ImageButton2.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton2.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton2.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton2.Image = ImageListdiag.Images(1)
                ' POINTING repeats the KEYBOARD layout with its own pictures: channel 0 alone on
                ' ImageButton2, then channel 1 adds ImageButton3.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = True
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut2.Text = "Channel 0"
            End If
            ' ImageButton2 is not touched, so channel 0's button stays as the previous call left
            ' it.
            If fn = 1 Then
                Panel11.BackgroundImage = My.Resources.scr_2_ms2d
                ImageButton3.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton3.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton3.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton3.Image = ImageListdiag.Images(1)
                ' As in KEYBOARD, ImageButton2 is left out, so the run 0, 1 shows both buttons.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton3.Visible = True
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut3.Text = "Channel 1"
            End If

        End If


        ' PARALLEL channels 0 to 3 go to ImageButton5, ImageButton6, ImageButton4 and
        ' ImageButton7. Each later channel leaves the earlier channels' buttons untouched.
        If prname = "PARALLEL" Then
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_parallel1d
                ImageButton5.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton5.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton5.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton5.Image = ImageListdiag.Images(1)
                ' A PARALLEL channel 0 call resets the row to ImageButton5 alone.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = True
                ImageButton7.Visible = False
                ' For PARALLEL, ImageButton5's click handler passes ci = 0, which matches this
                ' label.
                lblbut5.Text = "Channel 0"
            End If
            ' ImageButton5 is not touched, so channel 0's button stays as the previous call left
            ' it.
            If fn = 1 Then
                Panel11.BackgroundImage = My.Resources.scr_2_parallel2d
                ImageButton6.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton6.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton6.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton6.Image = ImageListdiag.Images(1)
                ' ImageButton5 is not in the list, so the run 0, 1 ends with buttons 5 and 6
                ' visible.
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton7.Visible = False
                ' For PARALLEL, ImageButton6's click handler passes ci = 1, which matches this
                ' label.
                lblbut6.Text = "Channel 1"
            End If
            ' ImageButton5 and ImageButton6 are not touched, so channels 0 and 1 keep their
            ' buttons.
            If fn = 2 Then
                Panel11.BackgroundImage = My.Resources.scr_2_parallel3d
                ImageButton4.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton4.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton4.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton4.Image = ImageListdiag.Images(1)
                ' ImageButton7 is hidden here, so channel 3's button vanishes if channel 2 is
                ' reported after it.
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton7.Visible = False
                lblbut4.Text = "Channel 2"
            End If
            ' ImageButton4 to ImageButton6 are not touched, so the buttons of channels 0 to 2 stay
            ' as earlier calls left them.
            If fn = 3 Then
                Panel11.BackgroundImage = My.Resources.scr_2_parallel4d
                ImageButton7.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton7.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton7.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton7.Image = ImageListdiag.Images(1)
                ' After the run 0 to 3, buttons 4 to 7 are visible. Channel 2 sits on
                ' ImageButton4, while the click handlers of buttons 5, 6 and 7 cover channels 0, 1
                ' and 3.
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton7.Visible = True
                ' For PARALLEL, ImageButton7's click handler passes ci = 3, which matches this
                ' label.
                lblbut7.Text = "Channel 3"
            End If
        End If


        ' SERIAL channels 0 to 3 go to ImageButton5, ImageButton4, ImageButton6 and ImageButton7.
        ' From channel 1 up, each branch sets the earlier channels' buttons visible itself. So
        ' which buttons are shown depends only on fn, while their icons come from earlier calls.
        If prname = "SERIAL" Then
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_serial1d
                ImageButton5.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton5.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton5.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton5.Image = ImageListdiag.Images(1)
                ' A SERIAL channel 0 call resets the row to ImageButton5 alone.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = True
                ImageButton7.Visible = False
                ' For SERIAL, ImageButton5's click handler passes ci = 0, which matches this
                ' label.
                lblbut5.Text = "Channel 0"
            End If
            ' Channel 1 shows ImageButton4 and ImageButton5. ImageButton5 keeps the icon from the
            ' last channel 0 call.
            If fn = 1 Then
                Panel11.BackgroundImage = My.Resources.scr_2_serial2d
                ImageButton4.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton4.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton4.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton4.Image = ImageListdiag.Images(1)
                ' For example, a fn = 1 call with no channel 0 call before it still shows
                ' ImageButton5, with whatever icon and label an earlier component left on it.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = True
                ImageButton7.Visible = False
                lblbut4.Text = "Channel 1"
            End If
            ' Channel 2 shows ImageButton4, ImageButton5 and ImageButton6, no matter what was
            ' shown before.
            If fn = 2 Then
                Panel11.BackgroundImage = My.Resources.scr_2_serial3d
                ImageButton6.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton6.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton6.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton6.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = True
                ImageButton7.Visible = False
                ' For SERIAL, ImageButton6's click handler passes ci = 2, which matches this
                ' label.
                lblbut6.Text = "Channel 2"
            End If
            ' Channel 3 shows ImageButton4 to ImageButton7, covering all four serial channels.
            If fn = 3 Then
                Panel11.BackgroundImage = My.Resources.scr_2_serial4d
                ImageButton7.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton7.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton7.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton7.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = True
                ImageButton7.Visible = True
                ' For SERIAL, ImageButton7's click handler passes ci = 3, which matches this
                ' label.
                lblbut7.Text = "Channel 3"
            End If
        End If

        ' VIDEO has one channel, shown on ImageButton6. Any other fn changes nothing.
        If prname = "VIDEO" Then
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_videod
                ImageButton6.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton6.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton6.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton6.Image = ImageListdiag.Images(1)
                ' Only ImageButton6 stays visible after a VIDEO call.
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                ' For VIDEO, ImageButton6's click handler passes ci = 0, which matches this label.
                lblbut6.Text = "Channel 0"
            End If
        End If


        ' USB channels 0 to 7 go to ImageButton4, ImageButton5, ImageButton6, ImageButton7,
        ' ImageButton3, ImageButton2, ImageButton1 and ImageButton0. Each branch shows the buttons
        ' of channels 0 to fn and hides the rest. For example, fn = 4 shows buttons 3 to 7. The
        ' earlier buttons' icons are current only if those channels were reported before.
        If prname = "USB" Then

            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_usb1b
                ImageButton4.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton4.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton4.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton4.Image = ImageListdiag.Images(1)
                ' USB channel 0 resets the row to ImageButton4 alone. Each later USB branch then
                ' rebuilds the full set of visible buttons from fn.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut4.Text = "Channel 0"
            End If
            ' Channel 1 sets ImageButton4 visible too, so channel 0's button stays on screen.
            If fn = 1 Then
                Panel11.BackgroundImage = My.Resources.scr_2_usb2d
                ImageButton5.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton5.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton5.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton5.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = True
                ImageButton7.Visible = False
                ' For USB, ImageButton5's click handler passes ci = 1, which matches this label.
                lblbut5.Text = "Channel 1"
            End If
            If fn = 2 Then
                Panel11.BackgroundImage = My.Resources.scr_2_usb3d
                ImageButton6.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton6.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton6.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton6.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = True
                ImageButton7.Visible = False
                ' For USB, ImageButton6's click handler passes ci = 2, which matches this label.
                lblbut6.Text = "Channel 2"
            End If
            ' Channel 3 shows ImageButton4 to ImageButton7 and hides buttons 0 to 3, which belong
            ' to channels 4 to 7.
            If fn = 3 Then
                Panel11.BackgroundImage = My.Resources.scr_2_usb4d
                ImageButton7.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton7.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton7.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton7.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = True
                ImageButton7.Visible = True
                ' For USB, ImageButton7's click handler passes ci = 3, which matches this label.
                lblbut7.Text = "Channel 3"
            End If
            ' From channel 4 on, the buttons fill in downward from ImageButton3 toward
            ' ImageButton0.
            If fn = 4 Then
                Panel11.BackgroundImage = My.Resources.scr_2_usb5d
                ImageButton3.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton3.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton3.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton3.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ' ImageButton3 is shown for channel 4 alongside the four buttons of channels 0 to
                ' 3, while buttons 0 to 2 stay hidden.
                ImageButton3.Visible = True
                ImageButton4.Visible = True
                ImageButton5.Visible = True
                ImageButton7.Visible = True
                lblbut3.Text = "Channel 4"
            End If
            If fn = 5 Then
                Panel11.BackgroundImage = My.Resources.scr_2_usb6d
                ImageButton2.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton2.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton2.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton2.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = True
                ImageButton3.Visible = True
                ImageButton4.Visible = True
                ImageButton5.Visible = True
                ImageButton7.Visible = True
                lblbut2.Text = "Channel 5"
            End If
            If fn = 6 Then
                Panel11.BackgroundImage = My.Resources.scr_2_usb7d
                ImageButton1.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton1.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton1.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton1.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ' For example, fn = 6 shows buttons 1 to 7 and hides only ImageButton0, which is
                ' reserved for channel 7.
                ImageButton1.Visible = True
                ImageButton2.Visible = True
                ImageButton3.Visible = True
                ImageButton4.Visible = True
                ImageButton5.Visible = True
                ImageButton7.Visible = True
                lblbut1.Text = "Channel 6"
            End If
            ' Channel 7 shows all eight buttons.
            If fn = 7 Then
                Panel11.BackgroundImage = My.Resources.scr_2_usb8d
                ImageButton0.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton0.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton0.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton0.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton0.Visible = True
                ImageButton1.Visible = True
                ImageButton2.Visible = True
                ImageButton3.Visible = True
                ImageButton4.Visible = True
                ImageButton5.Visible = True
                ImageButton7.Visible = True
                ' ImageButton0 holds channel 7, so lblbut0 ends up reading "Channel 7".
                lblbut0.Text = "Channel 7"
            End If
        End If


        ' FIXEDDRIVE channels 0, 1 and 2 go to ImageButton4, ImageButton6 and ImageButton7. Each
        ' branch shows the buttons of channels 0 to fn itself and hides the others.
        If prname = "FIXEDDRIVE" Then
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_hd1d
                ImageButton4.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton4.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton4.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton4.Image = ImageListdiag.Images(1)
                ' FIXEDDRIVE fn = 0 resets the row to ImageButton4 alone. ImageButton5 is hidden
                ' in every FIXEDDRIVE branch.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut4.Text = "Channel 0"
            End If
            ' Channel 1 shows ImageButton4 and ImageButton6. ImageButton4 keeps the icon from the
            ' last channel 0 call.
            If fn = 1 Then
                Panel11.BackgroundImage = My.Resources.scr_2_hd2d
                ImageButton6.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton6.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton6.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton6.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                ' For FIXEDDRIVE, ImageButton6's click handler passes ci = 1, which matches this
                ' label.
                lblbut6.Text = "Channel 1"
            End If
            ' Channel 2 shows ImageButton4, ImageButton6 and ImageButton7.
            If fn = 2 Then
                Panel11.BackgroundImage = My.Resources.scr_2_hd3d
                ImageButton7.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton7.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton7.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton7.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = True
                ' For FIXEDDRIVE, ImageButton7's click handler passes ci = 2, which matches this
                ' label.
                lblbut7.Text = "Channel 2"
            End If
        End If

        ' MEMORY and SMBIOS share one layout: channel fn goes to ImageButton(4 + fn) for fn 0 to
        ' 3, for example fn = 2 on ImageButton6. Each branch shows buttons 4 to 4 + fn itself and
        ' hides the rest.
        If prname = "MEMORY" Or prname = "SMBIOS" Then

            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_memory1d
                ImageButton4.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton4.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton4.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton4.Image = ImageListdiag.Images(1)
                ' Channel 0 sits on ImageButton4, outside the buttons 5 to 7 that have click
                ' handlers, so for MEMORY and SMBIOS the labels on buttons 5, 6 and 7 read
                ' channels 1, 2 and 3.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut4.Text = "Channel 0"
            End If
            If fn = 1 Then
                Panel11.BackgroundImage = My.Resources.scr_2_memory2d
                ImageButton5.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton5.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton5.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton5.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = True
                ImageButton7.Visible = False
                ' For MEMORY and SMBIOS, ImageButton5's click handler passes ci = 1, which matches
                ' this label.
                lblbut5.Text = "Channel 1"
            End If
            If fn = 2 Then
                Panel11.BackgroundImage = My.Resources.scr_2_memory3d
                ImageButton6.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton6.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton6.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton6.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = True
                ImageButton7.Visible = False
                lblbut6.Text = "Channel 2"
            End If
            If fn = 3 Then
                Panel11.BackgroundImage = My.Resources.scr_2_memory4d
                ImageButton7.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton7.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton7.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton7.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = True
                ImageButton7.Visible = True
                lblbut7.Text = "Channel 3"
            End If
        End If


        ' MOTHERBOARD has one channel, shown on ImageButton4. Any other fn changes nothing.
        If prname = "MOTHERBOARD" Then
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_mbd
                ImageButton4.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton4.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton4.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton4.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ' Only ImageButton4 stays visible after a MOTHERBOARD call.
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut4.Text = "Channel 0"
            End If
        End If

        ' MONITOR has one channel, shown on ImageButton5. Any other fn changes nothing.
        If prname = "MONITOR" Then
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_mon1b
                ImageButton5.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton5.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton5.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton5.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = True
                ImageButton7.Visible = False
                ' For MONITOR, ImageButton5's click handler passes ci = 0, which matches this
                ' label.
                lblbut5.Text = "Channel 0"
            End If
        End If

        ' OS has one channel, shown on ImageButton7. Any other fn changes nothing.
        If prname = "OS" Then
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_wind
                ImageButton7.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton7.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton7.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton7.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = True
                ' For OS, ImageButton7's click handler passes ci = 0, which matches this label.
                lblbut7.Text = "Channel 0"
            End If
        End If


        ' PCI channel fn goes to ImageButton fn, for fn 0 to 4. Each branch shows buttons 0 to fn
        ' itself and hides the rest. For example, fn = 2 shows buttons 0, 1 and 2, whatever an
        ' earlier call left.
        If prname = "PCI" Then

            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_pci1d
                ImageButton0.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton0.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton0.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton0.Image = ImageListdiag.Images(1)
                ' Every PCI branch hides buttons 5, 6 and 7, and the click handlers of those three
                ' buttons do not list PCI.
                ImageButton6.Visible = False
                ImageButton0.Visible = True
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut0.Text = "Channel 0"
            End If
            ' ImageButton0 is set visible here. Its icon is the one from the last channel 0 call,
            ' or index 3 or older if channel 0 was never reported.
            If fn = 1 Then
                Panel11.BackgroundImage = My.Resources.scr_2_pci2d
                ImageButton1.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton1.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton1.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton1.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = True
                ImageButton1.Visible = True
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut1.Text = "Channel 1"
            End If
            If fn = 2 Then
                Panel11.BackgroundImage = My.Resources.scr_2_pci3d
                ImageButton2.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton2.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton2.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton2.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = True
                ImageButton1.Visible = True
                ImageButton2.Visible = True
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut2.Text = "Channel 2"
            End If

            If fn = 3 Then
                Panel11.BackgroundImage = My.Resources.scr_2_pci4d
                ImageButton3.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton3.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton3.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton3.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = True
                ImageButton1.Visible = True
                ImageButton2.Visible = True
                ImageButton3.Visible = True
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut3.Text = "Channel 3"
            End If
            ' PCI branches stop at fn = 4, so a PCI call with fn 5 to 7 leaves everything as it
            ' was, the picture included.
            If fn = 4 Then
                Panel11.BackgroundImage = My.Resources.scr_2_pci5d
                ImageButton4.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton4.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton4.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton4.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = True
                ImageButton1.Visible = True
                ImageButton2.Visible = True
                ImageButton3.Visible = True
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut4.Text = "Channel 4"
            End If
        End If


        ' WIRELESS has one channel, shown on ImageButton7. Any other fn changes nothing.
        If prname = "WIRELESS" Then
            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_wirelessd
                ImageButton7.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton7.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton7.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton7.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = False
                ImageButton7.Visible = True
                ' For WIRELESS, ImageButton7's click handler passes ci = 0, which matches this
                ' label.
                lblbut7.Text = "Channel 0"
            End If
        End If

        ' TEMPPROBE channels 0, 1 and 2 go to ImageButton4, ImageButton7 and ImageButton6. Each
        ' branch shows the buttons of channels 0 to fn itself.
        If prname = "TEMPPROBE" Then

            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_temperature1d
                ImageButton4.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton4.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton4.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton4.Image = ImageListdiag.Images(1)
                ' A TEMPPROBE channel 0 call resets the row to ImageButton4 alone.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = False
                lblbut4.Text = "Channel 0"
            End If
            ' Channel 1 shows ImageButton4 and ImageButton7. ImageButton6 stays hidden until
            ' channel 2 is reported.
            If fn = 1 Then
                Panel11.BackgroundImage = My.Resources.scr_2_temperature2d
                ImageButton7.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton7.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton7.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton7.Image = ImageListdiag.Images(1)
                ' ImageButton6 is hidden here, so a channel 2 reported before channel 1 loses its
                ' button until it is reported again.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = True
                ' For TEMPPROBE, ImageButton7's click handler passes ci = 1, which matches this
                ' label although button 7 follows button 6.
                lblbut7.Text = "Channel 1"
            End If
            ' Channel 2 shows ImageButton4, ImageButton6 and ImageButton7, so all three probe
            ' buttons are on screen.
            If fn = 2 Then
                Panel11.BackgroundImage = My.Resources.scr_2_temperature3d
                ImageButton6.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton6.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton6.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton6.Image = ImageListdiag.Images(1)
                ImageButton6.Visible = True
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = True
                ImageButton5.Visible = False
                ImageButton7.Visible = True
                ' For TEMPPROBE, ImageButton6's click handler passes ci = 2, which matches this
                ' label.
                lblbut6.Text = "Channel 2"
            End If

        End If


        ' SOUND has one channel, shown on ImageButton5. Any other fn changes nothing.
        If prname = "SOUND" Then

            If fn = 0 Then
                Panel11.BackgroundImage = My.Resources.scr_2_soundd
                ImageButton5.Image = ImageListdiag.Images(3)
                If ststate = 10 Then ImageButton5.Image = ImageListdiag.Images(0)
                If ststate = 2 Then ImageButton5.Image = ImageListdiag.Images(2)
                If ststate = 1 Then ImageButton5.Image = ImageListdiag.Images(1)
                ' After a SOUND call only ImageButton5 is visible.
                ImageButton6.Visible = False
                ImageButton0.Visible = False
                ImageButton1.Visible = False
                ImageButton2.Visible = False
                ImageButton3.Visible = False
                ImageButton4.Visible = False
                ImageButton5.Visible = True
                ImageButton7.Visible = False
                ' For SOUND, ImageButton5's click handler passes ci = 0, which matches this label.
                lblbut5.Text = "Channel 0"
            End If

        End If

    End Sub
End Class
