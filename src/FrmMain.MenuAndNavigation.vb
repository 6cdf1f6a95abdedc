' Drives the main form's menu commands and navigation by showing and hiding panels, swapping hover
' images and setting shared form fields before calling helpers defined elsewhere in the class. The
' back picture box reads s_typ to pick which view to restore, and some of its branches rewrite
' s_typ so that the next click goes one level further back. Button5 pages backwards in one of two
' ways chosen by shttyp: through pagno and upd_sheet, or through srtrec, lblfirst and Ld_plog. The
' settings buttons store a namespace path in wmprobe before cre1_xml runs, and several menu items
' open web pages through xdg-open.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private Sub Picprevious_Click(sender As Object, e As EventArgs) Handles Picprevious.Click
        ' Both labels are hidden first, so every back click clears them; picpcd is shown again
        ' only by the 14, 10 and 12 branches.
        lblug.Visible = False
        picpcd.Visible = False
        ' Values 14, 10 and 12 each bring back PanelA with its heading and system labels and hide
        ' the back button itself. They differ only in what they close: panelcustom, PanelB, or
        ' Panel11, Panel2 and TreeView1.
        If s_typ = 14 Then
            picpcd.Visible = True
            PanelA.Visible = True
            PicPC.Visible = True
            lblsystem.Visible = True
            lbltpc.Visible = True
            PicHeading.Visible = True
            lblheading.Visible = True
            panelcustom.Visible = False
            Picprevious.Visible = False
            lblcs.Visible = False
        End If
        ' This check must stay above the 1 to 6 branches, which set s_typ to 10. For example, a
        ' click with s_typ = 3 only shows PanelB; the next click sees 10, hides PanelB and returns
        ' to PanelA.
        If s_typ = 10 Then
            picpcd.Visible = True
            PanelA.Visible = True
            PicPC.Visible = True
            lblsystem.Visible = True
            lbltpc.Visible = True
            PicHeading.Visible = True
            lblheading.Visible = True
            PanelB.Visible = False
            Picprevious.Visible = False
        End If
        If s_typ = 12 Then
            picpcd.Visible = True
            PanelA.Visible = True
            PicPC.Visible = True
            lblsystem.Visible = True
            lbltpc.Visible = True
            PicHeading.Visible = True
            lblheading.Visible = True

            Panel11.Visible = False
            Panel2.Visible = False
            TreeView1.Visible = False
            Picprevious.Visible = False
        End If
        'if clicked from  hardware, network, software, system listview
        If s_typ = 1 Or s_typ = 2 Then
            ' These three branches differ only in the values tested. Each goes back to PanelB and
            ' records 10, so the following back click is handled by the branch above.
            PanelB.Visible = True
            Panel1.Visible = False
            s_typ = 10
        End If
        If s_typ = 3 Or s_typ = 4 Then
            PanelB.Visible = True
            Panel1.Visible = False
            s_typ = 10

        End If
        If s_typ = 5 Or s_typ = 6 Then
            PanelB.Visible = True
            Panel1.Visible = False
            s_typ = 10

        End If
        ' Panel3 is hidden on every back click, whatever s_typ held, including values that no
        ' branch matches.
        Panel3.Visible = False
    End Sub
    Private Sub Picprevious_MouseEnter(sender As Object, e As EventArgs) Handles Picprevious.MouseEnter

        ' Hover images are copied from other picture boxes on the form, so PictureBox47 and
        ' PictureBox39 must keep their images even though they are never shown themselves.
        Picprevious.Image = PictureBox47.Image
    End Sub

    Private Sub Picprevious_MouseLeave(sender As Object, e As EventArgs) Handles Picprevious.MouseLeave

        Picprevious.Image = PictureBox39.Image
    End Sub
    Private Sub Label41_Click(sender As Object, e As EventArgs) Handles Label41.Click
        ' Each overlay panel here is closed by clicking its label and opened by a button or menu
        ' item, for example Label41 and Button10 for Panel21.
        Panel21.Visible = False
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Panel21.Visible = True
    End Sub

    Private Sub Label42_Click(sender As Object, e As EventArgs) Handles Label42.Click
        Panel22.Visible = False
    End Sub

    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
        Panel22.Visible = True
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' The start position reaches Ld_plog through lblfirst.Text, and lgdir is set to 1 just as
        ' Button5 sets it before its own call.
        lblfirst.Text = TextBox1.Text
        lgdir = 1
        Ld_plog()
    End Sub

    Private Sub Label44_Click(sender As Object, e As EventArgs) Handles Label44.Click
        Panel25.Visible = False
    End Sub
    Private Sub LicenseDetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LicenseDetailsToolStripMenuItem.Click
        ' Opening license details hides panelsheet, and the activation item below also hides
        ' Panel25, so these overlays never stack.
        Panel25.Visible = True
        panelsheet.Visible = False
    End Sub

    Private Sub Label45_Click(sender As Object, e As EventArgs) Handles Label45.Click
        Panel24.Visible = False
    End Sub
    Private Sub ActivateSubscriptionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ActivateSubscriptionToolStripMenuItem.Click
        Panel24.Visible = True
        Panel25.Visible = False
        panelsheet.Visible = False
    End Sub

    Private Sub Label46_Click(sender As Object, e As EventArgs) Handles Label46.Click
        panelsheet.Visible = False
    End Sub
    Private Sub HardwareToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HardwareToolStripMenuItem.Click
        lblug.Visible = False

        ' Without prw the sheet stays closed and only lblug is shown; the line above resets lblug,
        ' so a later permitted click clears the message.
        If prw = False Then
            lblug.Visible = True

            Exit Sub
        End If
        ' pagno is reset to 1 before upd_sheet runs, so reopening always starts at the first page.
        ' shttyp = 1 then routes Button5 to its page-number branch, and the controls Button6 uses
        ' are hidden.
        pagno = 1
        upd_sheet()
        panelsheet.Visible = True
        Panel25.Visible = False
        shttyp = 1
        Button6.Visible = False
        TextBox1.Visible = False
        Label47.Visible = False
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' For shttyp 1, Button5 lowers the page number by one and rebuilds with upd_sheet; for
        ' example, pagno 3 becomes 2.
        If shttyp = 1 Then
            pagno = pagno - 1
            upd_sheet()

        End If

        If shttyp = 2 Then
            Dim tpos As Integer
            ' Ld_plog counts the page it loads on from the records it skips.
            lgdir = 1
            ' srtrec holds the records before the page shown; on the first page it is 0 and
            ' nothing is reloaded.
            tpos = srtrec
            If tpos = 0 Then
                Exit Sub
            End If
            ' Steps back one page of 16 entries, e.g. from records 33-40 (32 skipped) to 17-32.
            tpos = tpos - 16
            ' The Integer is assigned to Text by implicit conversion, so 16 is stored as "16".
            lblfirst.Text = tpos
            Ld_plog()
        End If

    End Sub

    ''' <summary>
    ''' The End statement stops the process at once, without raising the form's FormClosing or
    ''' FormClosed events.
    ''' </summary>
    Private Sub ExitGalmeVelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitGalmeVelToolStripMenuItem.Click
        End
    End Sub
    Private Sub Label48_Click(sender As Object, e As EventArgs) Handles Label48.Click
        Panel16.Visible = False
    End Sub

    Private Sub AboutGalmeVelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutGalmeVelToolStripMenuItem.Click
        Dim appversion As Object
        ' A ClickOnce-installed copy reports its deployment version, and any other copy falls back
        ' to the assembly's ProductVersion. appversion is an Object, and & turns it into text for
        ' the label.
        If System.Deployment.Application.ApplicationDeployment.IsNetworkDeployed Then
            appversion = System.Deployment.Application.ApplicationDeployment.CurrentDeployment.CurrentVersion.ToString
        Else
            appversion = Application.ProductVersion
        End If

        lblversion.Text = "Version: " & appversion
        Panel16.Visible = True

    End Sub
    Private Sub Button8_Click_1(sender As Object, e As EventArgs) Handles Button8.Click
        Panel16.Visible = False
    End Sub
    Private Sub picStart_MouseEnter(sender As Object, e As EventArgs) Handles picStart.MouseEnter
        picStart.Image = PictureBox38.Image
    End Sub

    Private Sub picStart_MouseLeave(sender As Object, e As EventArgs) Handles picStart.MouseLeave
        picStart.Image = PictureBox7.Image
    End Sub

    Private Sub pica5_MouseEnter(sender As Object, e As EventArgs) Handles pica5.MouseEnter
        ' Like the back button, this hover pair swaps between images held by two other picture
        ' boxes.
        pica5.Image = PictureBox50.Image
    End Sub

    Private Sub pica5_MouseLeave(sender As Object, e As EventArgs) Handles pica5.MouseLeave
        pica5.Image = PictureBox51.Image
    End Sub
    Private Sub PurchasePremiumVersionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PurchasePremiumVersionToolStripMenuItem.Click
        ' Mono does not hand a URL to the shell, so the desktop's opener (xdg-open) opens it in the
        ' default browser.
        Process.Start("xdg-open", "https://www.pcd-vendor.example/pc_diagnostics.aspx")


    End Sub
    Private Sub HelpToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem.Click
        Process.Start("xdg-open", "https://www.pcd-vendor.example/support/pcd/default.aspx")

    End Sub
    Private Sub ViewYourAccountToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewYourAccountToolStripMenuItem.Click
        Process.Start("xdg-open", "https://www.pcd-service.example/Login.aspx")

    End Sub
    Private Sub DeleteLogToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label56_Click(sender As Object, e As EventArgs) Handles Label56.Click
        Panel27.Visible = False
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SettingsToolStripMenuItem.Click
        ' Panel27 holds the settings whose buttons below set wmprobe.
        Panel27.Visible = True
    End Sub
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ' wmprobe is assigned first, and cre1_xml, which takes no argument, is called after it.
        wmprobe = TextBox3.Text
        cre1_xml()
    End Sub
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        ' Restores the standard WMI namespace path as typed here, followed by the same cre1_xml
        ' call.
        wmprobe = "\root\cimv2"
        cre1_xml()
    End Sub
    Private Sub lblbut1_RegionChanged(sender As Object, e As EventArgs) Handles lblbut1.RegionChanged

    End Sub

    Private Sub lblbut1_Click(sender As Object, e As EventArgs) Handles lblbut1.Click

    End Sub


End Class
