' Shows one sensor's diagnostic status as the icon for that sensor on the main form. gt_diag takes
' no arguments. It reads a status label from sta and a sensor label from senname, so both must be
' set before each call. The status picks one of five image lists, and the sensor picks a picture
' box and an image index. Each sensor uses the same index in every list, so the five lists are
' parallel icon sets that must keep their images in the same order. Only the matching sensor's
' icon changes; every other box keeps what an earlier call gave it, so refreshing the whole
' display takes one call per sensor.
Partial Public Class FrmMain
	Inherits Form


	''' <summary>
	''' A call changes at most one picture box. Each branch tests its 32 sensor labels one after
	''' another with separate Ifs, and the labels are all different, so no more than one can match.
	''' Any exception is caught and dropped without a message. For example, if an index is past the
	''' end of a list that holds fewer images, that icon stays as it was and the caller gets no sign
	''' that nothing was drawn.
	''' </summary>
	Private Sub gt_diag()
		' Grab diag status (UP/DOWN/WARNING/ND/PAUSE)
		' this prog ups/refreshes and sets up the images in a status mode
		' that allows the user to discern a sensor faults.

		Try
			' The status picks the image list: DOWN uses ImageList2, ND uses ImageList1, WARNING
			' uses ImageList3, UP uses ImageList4 and PAUSE uses ImageList5. A status other than
			' these five matches no Case, so the call finishes without touching any picture box.
			Select Case sta
				' Within this branch each sensor is tied to a picture box and an image index, and
				' every later branch repeats those same pairs with only the list changed. Indices
				' here go up to 46, so each of the five lists needs at least 47 images for every
				' sensor to resolve.
				Case "DOWN"
					' Picture box numbers and image indices do not track each other. PictureBox41
					' takes index 41, but PictureBox45 takes 44 and PictureBox40 takes 45. Moving
					' an icon therefore means editing the matching line in all five branches, not
					' just this one.
					If senname = "PC Cache Memory Diagnostics" Then PictureBox41.Image = ImageList2.Images(41)
					If senname = "PC DMA Channel Diagnostics" Then PictureBox42.Image = ImageList2.Images(42)
					If senname = "PC SMBIOS Memory Diagnostics" Then PictureBox45.Image = ImageList2.Images(44)
					If senname = "PC Voltage Probe Diagnostics" Then PictureBox40.Image = ImageList2.Images(45)
					If senname = "PC Refrigeration Diagnostics" Then PictureBox43.Image = ImageList2.Images(43)
					' SCSI draws index 18 into PictureBox44, far from its box number. A sensor
					' label that matches none of the strings in this branch falls through every If
					' and changes nothing.
					If senname = "PC SCSI Diagnostics" Then PictureBox44.Image = ImageList2.Images(18)
					If senname = "PC InfraRed Diagnostics" Then PictureBox23.Image = ImageList2.Images(27)
					If senname = "PC Battery Diagnostics" Then PictureBox8.Image = ImageList2.Images(22)
					' BIOS takes index 0, the first image in each list. The 32 indices in a branch
					' are all different, so within one status no two sensors show the same image.
					If senname = "PC BIOS Diagnostics" Then PictureBox9.Image = ImageList2.Images(0)
					If senname = "PC DVD Diagnostics" Then PictureBox10.Image = ImageList2.Images(31)
					If senname = "PC CPU Diagnostics" Then PictureBox15.Image = ImageList2.Images(7)
					If senname = "PC Fixed Drive Diagnostics" Then PictureBox16.Image = ImageList2.Images(23)
					If senname = "PC Ethernet Diagnostics" Then PictureBox17.Image = ImageList2.Images(8)
					If senname = "PC Fan Diagnostics" Then PictureBox18.Image = ImageList2.Images(26)
					If senname = "PC FireWire Diagnostics" Then PictureBox19.Image = ImageList2.Images(34)
					If senname = "PC Heat Pipe Diagnostics" Then PictureBox20.Image = ImageList2.Images(29)
					If senname = "PC Keyboard Diagnostics" Then PictureBox21.Image = ImageList2.Images(10)
					If senname = "PC System Memory Diagnostics" Then PictureBox31.Image = ImageList2.Images(12)
					If senname = "PC Motherboard Diagnostics" Then PictureBox24.Image = ImageList2.Images(11)
					' The desktop monitor takes index 46, the highest index any branch uses, which
					' sets the minimum list size.
					If senname = "PC Desktop Monitor Diagnostics" Then PictureBox25.Image = ImageList2.Images(46)
					If senname = "PC Parallel Diagnostics" Then PictureBox26.Image = ImageList2.Images(15)
					If senname = "PC P.C.I Diagnostics" Then PictureBox27.Image = ImageList2.Images(20)
					If senname = "PC PCMCIA Diagnostics" Then PictureBox28.Image = ImageList2.Images(16)
					If senname = "PC Pointing Diagnostics" Then PictureBox29.Image = ImageList2.Images(14)
					If senname = "PC Serial Diagnostics" Then PictureBox32.Image = ImageList2.Images(19)
					If senname = "PC Sound Diagnostics" Then PictureBox33.Image = ImageList2.Images(25)
					If senname = "PC Video Diagnostics" Then PictureBox36.Image = ImageList2.Images(9)
					If senname = "PC Temperature Diagnostics" Then PictureBox34.Image = ImageList2.Images(28)
					If senname = "PC USB Diagnostics" Then PictureBox35.Image = ImageList2.Images(24)
					If senname = "PC Wireless Diagnostics" Then PictureBox37.Image = ImageList2.Images(37)
					If senname = "PC Power Supply Diagnostics" Then PictureBox30.Image = ImageList2.Images(40)
					' To add a sensor, add a line like this to each of the five branches with the
					' same picture box and index, and put an image at that index in every list.
					If senname = "PC IDE Diagnostics" Then PictureBox22.Image = ImageList2.Images(38)

				' A sensor reported as ND gets its icon from ImageList1, using the same
				' box-and-index pairs as the DOWN branch. For example, with sta = "ND" and senname
				' = "PC CPU Diagnostics", only PictureBox15 changes, to ImageList1.Images(7).
				Case "ND"
					' Index 41 here must hold the ND form of the same image that sits at index 41
					' in the other four lists. Otherwise a status change would swap in a different
					' sensor's picture.
					If senname = "PC Cache Memory Diagnostics" Then PictureBox41.Image = ImageList1.Images(41)
					If senname = "PC DMA Channel Diagnostics" Then PictureBox42.Image = ImageList1.Images(42)
					If senname = "PC SMBIOS Memory Diagnostics" Then PictureBox45.Image = ImageList1.Images(44)
					If senname = "PC Voltage Probe Diagnostics" Then PictureBox40.Image = ImageList1.Images(45)
					If senname = "PC Refrigeration Diagnostics" Then PictureBox43.Image = ImageList1.Images(43)
					If senname = "PC SCSI Diagnostics" Then PictureBox44.Image = ImageList1.Images(18)
					If senname = "PC InfraRed Diagnostics" Then PictureBox23.Image = ImageList1.Images(27)
					If senname = "PC Battery Diagnostics" Then PictureBox8.Image = ImageList1.Images(22)
					If senname = "PC BIOS Diagnostics" Then PictureBox9.Image = ImageList1.Images(0)
					If senname = "PC DVD Diagnostics" Then PictureBox10.Image = ImageList1.Images(31)
					If senname = "PC CPU Diagnostics" Then PictureBox15.Image = ImageList1.Images(7)
					If senname = "PC Fixed Drive Diagnostics" Then PictureBox16.Image = ImageList1.Images(23)
					If senname = "PC Ethernet Diagnostics" Then PictureBox17.Image = ImageList1.Images(8)
					If senname = "PC Fan Diagnostics" Then PictureBox18.Image = ImageList1.Images(26)
					If senname = "PC FireWire Diagnostics" Then PictureBox19.Image = ImageList1.Images(34)
					If senname = "PC Heat Pipe Diagnostics" Then PictureBox20.Image = ImageList1.Images(29)
					If senname = "PC Keyboard Diagnostics" Then PictureBox21.Image = ImageList1.Images(10)
					If senname = "PC System Memory Diagnostics" Then PictureBox31.Image = ImageList1.Images(12)
					If senname = "PC Motherboard Diagnostics" Then PictureBox24.Image = ImageList1.Images(11)
					If senname = "PC Desktop Monitor Diagnostics" Then PictureBox25.Image = ImageList1.Images(46)
					If senname = "PC Parallel Diagnostics" Then PictureBox26.Image = ImageList1.Images(15)
					If senname = "PC P.C.I Diagnostics" Then PictureBox27.Image = ImageList1.Images(20)
					If senname = "PC PCMCIA Diagnostics" Then PictureBox28.Image = ImageList1.Images(16)
					If senname = "PC Pointing Diagnostics" Then PictureBox29.Image = ImageList1.Images(14)
					If senname = "PC Serial Diagnostics" Then PictureBox32.Image = ImageList1.Images(19)
					If senname = "PC Sound Diagnostics" Then PictureBox33.Image = ImageList1.Images(25)
					If senname = "PC Video Diagnostics" Then PictureBox36.Image = ImageList1.Images(9)
					If senname = "PC Temperature Diagnostics" Then PictureBox34.Image = ImageList1.Images(28)
					If senname = "PC USB Diagnostics" Then PictureBox35.Image = ImageList1.Images(24)
					If senname = "PC Wireless Diagnostics" Then PictureBox37.Image = ImageList1.Images(37)
					If senname = "PC Power Supply Diagnostics" Then PictureBox30.Image = ImageList1.Images(40)
					If senname = "PC IDE Diagnostics" Then PictureBox22.Image = ImageList1.Images(38)

				' WARNING uses ImageList3. Tracing sta = "WARNING" with senname = "PC Fan
				' Diagnostics": only the fan line matches, and PictureBox18 receives
				' ImageList3.Images(26).
				Case "WARNING"
					If senname = "PC Cache Memory Diagnostics" Then PictureBox41.Image = ImageList3.Images(41)
					If senname = "PC DMA Channel Diagnostics" Then PictureBox42.Image = ImageList3.Images(42)
					If senname = "PC SMBIOS Memory Diagnostics" Then PictureBox45.Image = ImageList3.Images(44)
					If senname = "PC Voltage Probe Diagnostics" Then PictureBox40.Image = ImageList3.Images(45)
					If senname = "PC Refrigeration Diagnostics" Then PictureBox43.Image = ImageList3.Images(43)
					If senname = "PC SCSI Diagnostics" Then PictureBox44.Image = ImageList3.Images(18)
					If senname = "PC InfraRed Diagnostics" Then PictureBox23.Image = ImageList3.Images(27)
					If senname = "PC Battery Diagnostics" Then PictureBox8.Image = ImageList3.Images(22)
					If senname = "PC BIOS Diagnostics" Then PictureBox9.Image = ImageList3.Images(0)
					If senname = "PC DVD Diagnostics" Then PictureBox10.Image = ImageList3.Images(31)
					If senname = "PC CPU Diagnostics" Then PictureBox15.Image = ImageList3.Images(7)
					If senname = "PC Fixed Drive Diagnostics" Then PictureBox16.Image = ImageList3.Images(23)
					If senname = "PC Ethernet Diagnostics" Then PictureBox17.Image = ImageList3.Images(8)
					' A later call for the fan with sta = "UP" uses the same box and index 26, now
					' taken from ImageList4. This replaces the warning icon.
					If senname = "PC Fan Diagnostics" Then PictureBox18.Image = ImageList3.Images(26)
					If senname = "PC FireWire Diagnostics" Then PictureBox19.Image = ImageList3.Images(34)
					If senname = "PC Heat Pipe Diagnostics" Then PictureBox20.Image = ImageList3.Images(29)
					If senname = "PC Keyboard Diagnostics" Then PictureBox21.Image = ImageList3.Images(10)
					If senname = "PC System Memory Diagnostics" Then PictureBox31.Image = ImageList3.Images(12)
					If senname = "PC Motherboard Diagnostics" Then PictureBox24.Image = ImageList3.Images(11)
					If senname = "PC Desktop Monitor Diagnostics" Then PictureBox25.Image = ImageList3.Images(46)
					If senname = "PC Parallel Diagnostics" Then PictureBox26.Image = ImageList3.Images(15)
					If senname = "PC P.C.I Diagnostics" Then PictureBox27.Image = ImageList3.Images(20)
					If senname = "PC PCMCIA Diagnostics" Then PictureBox28.Image = ImageList3.Images(16)
					If senname = "PC Pointing Diagnostics" Then PictureBox29.Image = ImageList3.Images(14)
					If senname = "PC Serial Diagnostics" Then PictureBox32.Image = ImageList3.Images(19)
					If senname = "PC Sound Diagnostics" Then PictureBox33.Image = ImageList3.Images(25)
					If senname = "PC Video Diagnostics" Then PictureBox36.Image = ImageList3.Images(9)
					If senname = "PC Temperature Diagnostics" Then PictureBox34.Image = ImageList3.Images(28)
					If senname = "PC USB Diagnostics" Then PictureBox35.Image = ImageList3.Images(24)
					If senname = "PC Wireless Diagnostics" Then PictureBox37.Image = ImageList3.Images(37)
					If senname = "PC Power Supply Diagnostics" Then PictureBox30.Image = ImageList3.Images(40)
					If senname = "PC IDE Diagnostics" Then PictureBox22.Image = ImageList3.Images(38)
				' UP uses ImageList4. With senname = "PC USB Diagnostics", PictureBox35 receives
				' ImageList4.Images(24). If a later call reports DOWN for the same sensor, the box
				' is overwritten with ImageList2.Images(24); nothing else on the form changes.
				Case "UP"
					If senname = "PC Cache Memory Diagnostics" Then PictureBox41.Image = ImageList4.Images(41)
					If senname = "PC DMA Channel Diagnostics" Then PictureBox42.Image = ImageList4.Images(42)
					If senname = "PC SMBIOS Memory Diagnostics" Then PictureBox45.Image = ImageList4.Images(44)
					If senname = "PC Voltage Probe Diagnostics" Then PictureBox40.Image = ImageList4.Images(45)
					If senname = "PC Refrigeration Diagnostics" Then PictureBox43.Image = ImageList4.Images(43)
					If senname = "PC SCSI Diagnostics" Then PictureBox44.Image = ImageList4.Images(18)
					If senname = "PC InfraRed Diagnostics" Then PictureBox23.Image = ImageList4.Images(27)
					If senname = "PC Battery Diagnostics" Then PictureBox8.Image = ImageList4.Images(22)
					If senname = "PC BIOS Diagnostics" Then PictureBox9.Image = ImageList4.Images(0)
					If senname = "PC DVD Diagnostics" Then PictureBox10.Image = ImageList4.Images(31)
					If senname = "PC CPU Diagnostics" Then PictureBox15.Image = ImageList4.Images(7)
					If senname = "PC Fixed Drive Diagnostics" Then PictureBox16.Image = ImageList4.Images(23)
					If senname = "PC Ethernet Diagnostics" Then PictureBox17.Image = ImageList4.Images(8)
					If senname = "PC Fan Diagnostics" Then PictureBox18.Image = ImageList4.Images(26)
					If senname = "PC FireWire Diagnostics" Then PictureBox19.Image = ImageList4.Images(34)
					If senname = "PC Heat Pipe Diagnostics" Then PictureBox20.Image = ImageList4.Images(29)
					If senname = "PC Keyboard Diagnostics" Then PictureBox21.Image = ImageList4.Images(10)
					If senname = "PC System Memory Diagnostics" Then PictureBox31.Image = ImageList4.Images(12)
					If senname = "PC Motherboard Diagnostics" Then PictureBox24.Image = ImageList4.Images(11)
					If senname = "PC Desktop Monitor Diagnostics" Then PictureBox25.Image = ImageList4.Images(46)
					If senname = "PC Parallel Diagnostics" Then PictureBox26.Image = ImageList4.Images(15)
					If senname = "PC P.C.I Diagnostics" Then PictureBox27.Image = ImageList4.Images(20)
					If senname = "PC PCMCIA Diagnostics" Then PictureBox28.Image = ImageList4.Images(16)
					If senname = "PC Pointing Diagnostics" Then PictureBox29.Image = ImageList4.Images(14)
					If senname = "PC Serial Diagnostics" Then PictureBox32.Image = ImageList4.Images(19)
					If senname = "PC Sound Diagnostics" Then PictureBox33.Image = ImageList4.Images(25)
					If senname = "PC Video Diagnostics" Then PictureBox36.Image = ImageList4.Images(9)
					If senname = "PC Temperature Diagnostics" Then PictureBox34.Image = ImageList4.Images(28)
					If senname = "PC USB Diagnostics" Then PictureBox35.Image = ImageList4.Images(24)
					If senname = "PC Wireless Diagnostics" Then PictureBox37.Image = ImageList4.Images(37)
					If senname = "PC Power Supply Diagnostics" Then PictureBox30.Image = ImageList4.Images(40)
					If senname = "PC IDE Diagnostics" Then PictureBox22.Image = ImageList4.Images(38)
				' PAUSE uses ImageList5 and is the last status handled. A new status would need
				' its own Case with all 32 sensor lines, plus a list whose images follow the same
				' index order as the other five.
				Case "PAUSE"
					' As in every branch, the index is fixed per sensor, so ImageList5 must line
					' up image for image with ImageList1 through ImageList4.
					If senname = "PC Cache Memory Diagnostics" Then PictureBox41.Image = ImageList5.Images(41)
					If senname = "PC DMA Channel Diagnostics" Then PictureBox42.Image = ImageList5.Images(42)
					If senname = "PC SMBIOS Memory Diagnostics" Then PictureBox45.Image = ImageList5.Images(44)
					If senname = "PC Voltage Probe Diagnostics" Then PictureBox40.Image = ImageList5.Images(45)
					If senname = "PC Refrigeration Diagnostics" Then PictureBox43.Image = ImageList5.Images(43)
					If senname = "PC SCSI Diagnostics" Then PictureBox44.Image = ImageList5.Images(18)
					If senname = "PC InfraRed Diagnostics" Then PictureBox23.Image = ImageList5.Images(27)
					If senname = "PC Battery Diagnostics" Then PictureBox8.Image = ImageList5.Images(22)
					If senname = "PC BIOS Diagnostics" Then PictureBox9.Image = ImageList5.Images(0)
					If senname = "PC DVD Diagnostics" Then PictureBox10.Image = ImageList5.Images(31)
					If senname = "PC CPU Diagnostics" Then PictureBox15.Image = ImageList5.Images(7)
					If senname = "PC Fixed Drive Diagnostics" Then PictureBox16.Image = ImageList5.Images(23)
					If senname = "PC Ethernet Diagnostics" Then PictureBox17.Image = ImageList5.Images(8)
					If senname = "PC Fan Diagnostics" Then PictureBox18.Image = ImageList5.Images(26)
					If senname = "PC FireWire Diagnostics" Then PictureBox19.Image = ImageList5.Images(34)
					If senname = "PC Heat Pipe Diagnostics" Then PictureBox20.Image = ImageList5.Images(29)
					If senname = "PC Keyboard Diagnostics" Then PictureBox21.Image = ImageList5.Images(10)
					If senname = "PC System Memory Diagnostics" Then PictureBox31.Image = ImageList5.Images(12)
					If senname = "PC Motherboard Diagnostics" Then PictureBox24.Image = ImageList5.Images(11)
					If senname = "PC Desktop Monitor Diagnostics" Then PictureBox25.Image = ImageList5.Images(46)
					If senname = "PC Parallel Diagnostics" Then PictureBox26.Image = ImageList5.Images(15)
					If senname = "PC P.C.I Diagnostics" Then PictureBox27.Image = ImageList5.Images(20)
					If senname = "PC PCMCIA Diagnostics" Then PictureBox28.Image = ImageList5.Images(16)
					If senname = "PC Pointing Diagnostics" Then PictureBox29.Image = ImageList5.Images(14)
					If senname = "PC Serial Diagnostics" Then PictureBox32.Image = ImageList5.Images(19)
					If senname = "PC Sound Diagnostics" Then PictureBox33.Image = ImageList5.Images(25)
					If senname = "PC Video Diagnostics" Then PictureBox36.Image = ImageList5.Images(9)
					If senname = "PC Temperature Diagnostics" Then PictureBox34.Image = ImageList5.Images(28)
					If senname = "PC USB Diagnostics" Then PictureBox35.Image = ImageList5.Images(24)
					If senname = "PC Wireless Diagnostics" Then PictureBox37.Image = ImageList5.Images(37)
					If senname = "PC Power Supply Diagnostics" Then PictureBox30.Image = ImageList5.Images(40)
					' This is the last sensor of the last branch. Once the Select ends, control
					' returns to the caller whether or not any picture box was changed.
					If senname = "PC IDE Diagnostics" Then PictureBox22.Image = ImageList5.Images(38)
			End Select
		Catch ex As Exception
		End Try
	End Sub


End Class
