' Shows the details of one entry, picked by index ci, from the parallel arrays lb1 to lb7 and
' writes a plain-text summary of them into TextBox2. Each array feeds one label: lb1 availability
' into Label1140, lb2 config manager error into Label1141, lb3 error description into Label1142,
' lb4 last error code into Label1143, lb5 status into Label1144, lb6 status info into Label1145
' and lb7 name into Label58. Known text values for four of these are mapped to one of three
' levels. Each level sets a label colour taken from the BackColor of lblgreen, lblyellow or
' lblred, and an icon from ImageListdiag at index 2, 1 or 0 to match.
Option Strict Off
Option Explicit On

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "update status"

    ''' <summary>
    ''' ci must be a valid index into all seven arrays. Controls are reset first, then filled from
    ''' the arrays, and the summary is built last from the filled labels. Each call fully redraws
    ''' the panel, so it can be called again for another index without stale colours or icons.
    ''' </summary>
    Private Sub updatestatus(ByVal ci As Integer)

        ' With this in force, a failing statement, such as an array read past its end, is skipped
        ' and the method carries on. The labels involved keep their reset values, and TextBox2 is
        ' still written at the end.
        On Error Resume Next

        ' Texts, colours, icons and hint labels are cleared first, so values from the previously
        ' shown item do not linger when this one lacks them.
        Label58.Text = ""

        ' Label1142 and Label1143 are cleared here but never coloured, which is why only the other
        ' four labels get their ForeColor reset below.
        Label1140.Text = ""
        Label1141.Text = ""
        Label1142.Text = ""
        Label1143.Text = ""
        Label1144.Text = ""
        Label1145.Text = ""
        Label1140.ResetForeColor()
        Label1141.ResetForeColor()
        Label1144.ResetForeColor()
        Label1145.ResetForeColor()


        ' Each icon stays hidden unless a matching case below shows it. An unmatched value
        ' therefore leaves no icon.
        imga1.Visible = False
        Imga2.Visible = False
        imga3.Visible = False
        imga4.Visible = False

        ' Nothing later in this method sets Label1.Text, so the "Channel Properties" line of the
        ' summary carries whatever this leaves there.
        Label1.Text = ""

        ' These hint labels pair with the values as follows: label1149 with lb1, label1148 with
        ' lb2, Label1152 with lb5, label1146 with lb6, Label1151 with lb3 and label1150 with lb4.
        ' The first four show on an empty value. The last two show when a value is present.
        label1149.Visible = False
        label1146.Visible = False
        Label1152.Visible = False
        label1150.Visible = False
        Label1151.Visible = False
        label1148.Visible = False


        ' The label shows the text in its original letter case. Only the comparison below uses the
        ' lowercased copy.
        Label1140.Text = lb1(ci)

        ' Matching is on the lowercased text, so "Power Save - Standby." becomes "power save -
        ' standby." and turns green. The full stop ending several keys is part of the match. A
        ' value matching no case keeps the plain colour and the icon hidden.
        Select Case (lb1(ci)).ToLower
            ' An empty value only brings up the hint label. "null" matches its own case, so it
            ' gets no colour and no icon either. Select Case stops at the first match.
            Case ""
                label1149.Visible = True
            Case "null"
                label1149.Visible = False
            Case "other"
                Label1140.ForeColor = lblgreen.BackColor
                imga3.Image = ImageListdiag.Images(2)
                imga3.Visible = True

            Case "unknown"
                Label1140.ForeColor = lblgreen.BackColor
                imga3.Image = ImageListdiag.Images(2)
                imga3.Visible = True

            ' For example, "Running or Full Power" lowercases to this key, so the label turns
            ' green and imga3 gets Images(2).
            Case "running or full power"
                Label1140.ForeColor = lblgreen.BackColor
                imga3.Image = ImageListdiag.Images(2)
                imga3.Visible = True

            Case "warning"
                Label1140.ForeColor = lblyellow.BackColor
                imga3.Image = ImageListdiag.Images(1)
                imga3.Visible = True

            Case "in test"
                Label1140.ForeColor = lblgreen.BackColor
                imga3.Image = ImageListdiag.Images(2)
                imga3.Visible = True

            Case "not applicable"
                Label1140.ForeColor = lblgreen.BackColor
                imga3.Image = ImageListdiag.Images(2)
                imga3.Visible = True

            ' "power off", "degraded", "not installed" and "install error" are the only
            ' availability values drawn red, with Images(0).
            Case "power off"
                Label1140.ForeColor = lblred.BackColor
                imga3.Image = ImageListdiag.Images(0)
                imga3.Visible = True

            Case "off line"
                Label1140.ForeColor = lblyellow.BackColor
                imga3.Image = ImageListdiag.Images(1)
                imga3.Visible = True

            Case "off duty"
                Label1140.ForeColor = lblyellow.BackColor
                imga3.Image = ImageListdiag.Images(1)
                imga3.Visible = True

            Case "degraded"
                Label1140.ForeColor = lblred.BackColor
                imga3.Image = ImageListdiag.Images(0)
                imga3.Visible = True

            Case "not installed"
                Label1140.ForeColor = lblred.BackColor
                imga3.Image = ImageListdiag.Images(0)
                imga3.Visible = True

            Case "install error"
                Label1140.ForeColor = lblred.BackColor
                imga3.Image = ImageListdiag.Images(0)
                imga3.Visible = True

            ' Unlike its neighbours, this key has no full stop. A value of "Power Save - Unknown."
            ' would therefore match nothing and stay plain.
            Case "power save - unknown"
                Label1140.ForeColor = lblgreen.BackColor
                imga3.Image = ImageListdiag.Images(2)
                imga3.Visible = True

            Case "power save - low power mode."
                Label1140.ForeColor = lblyellow.BackColor
                imga3.Image = ImageListdiag.Images(1)
                imga3.Visible = True

            Case "power save - standby."
                Label1140.ForeColor = lblgreen.BackColor
                imga3.Image = ImageListdiag.Images(2)
                imga3.Visible = True

            Case "power cycle"
                Label1140.ForeColor = lblgreen.BackColor
                imga3.Image = ImageListdiag.Images(2)
                imga3.Visible = True

            Case "power save - warning."
                Label1140.ForeColor = lblyellow.BackColor
                imga3.Image = ImageListdiag.Images(1)
                imga3.Visible = True

            Case "paused."
                Label1140.ForeColor = lblgreen.BackColor
                imga3.Image = ImageListdiag.Images(2)
                imga3.Visible = True

            Case "not ready."
                Label1140.ForeColor = lblgreen.BackColor
                imga3.Image = ImageListdiag.Images(2)
                imga3.Visible = True

            Case "not configured."
                Label1140.ForeColor = lblyellow.BackColor
                imga3.Image = ImageListdiag.Images(1)
                imga3.Visible = True

            Case "quiesced."
                Label1140.ForeColor = lblgreen.BackColor
                imga3.Image = ImageListdiag.Images(2)
                imga3.Visible = True

        End Select

        Label1141.Text = lb2(ci)

        ' Unlike the other three lookups, this one compares lb2 exactly, with no lowercasing.
        ' "Device failed." turns red with Images(0), but "device failed." matches nothing and
        ' stays plain with imga4 hidden.
        Select Case (lb2(ci))
            Case ""
                label1148.Visible = True
            Case "null"
                label1148.Visible = False
            Case "Device is working properly."
                Label1141.ForeColor = lblgreen.BackColor
                imga4.Image = ImageListdiag.Images(2)
                imga4.Visible = True

            Case "Device is not configured correctly."
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            ' The trailing space is part of the key. The value must end with that space to be
            ' coloured.
            Case "Windows cannot load the driver for this device. "
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            Case "The driver for this device might be corrupted, or your system may be running low on memory or other resources."
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            Case "This device is not working properly. One of its drivers or your registry might be corrupted. "
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            Case "The driver for this device needs a resource that Windows cannot manage."
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            Case "The boot configuration for this device conflicts with other devices."
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            Case "Cannot filter."
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            Case "The driver loader for the device is missing. "
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            Case "This device is not working properly because the controlling firmware is reporting the resources for the device incorrectly."
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            Case "Device cannot start."
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            ' Among these messages, red with Images(0) marks the failed, disabled, missing-driver,
            ' registry, IRQ-conflict and system-failure texts. The rest are drawn yellow.
            Case "Device failed."
                Label1141.ForeColor = lblred.BackColor
                imga4.Image = ImageListdiag.Images(0)
                imga4.Visible = True

            Case "Device cannot find enough free resources that it can use."
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            Case "Windows cannot verify this device's resources. "
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            Case "Device cannot work properly until the computer is restarted."
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            Case "Device is not working properly due to a possible re-enumeration problem."
                Label1141.ForeColor = lblred.BackColor
                imga4.Image = ImageListdiag.Images(0)
                imga4.Visible = True

            Case "Windows cannot identify all of the resources that the device uses."
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            Case "Device is requesting an unknown resource type."
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            Case "Device drivers must be reinstalled."
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            Case "Failure using the VxD loader."
                Label1141.ForeColor = lblred.BackColor
                imga4.Image = ImageListdiag.Images(0)
                imga4.Visible = True

            Case "Your registry might be corrupted."
                Label1141.ForeColor = lblred.BackColor
                imga4.Image = ImageListdiag.Images(0)
                imga4.Visible = True

            ' The whole message must match character for character, including its lack of a
            ' closing full stop.
            Case "System failure: Try changing the driver for this device. If that does not work, see your hardware documentation. Windows is removing this device"

                Label1141.ForeColor = lblred.BackColor
                imga4.Image = ImageListdiag.Images(0)
                imga4.Visible = True

            ' This key also ends with a space. "This device is disabled." without it would not
            ' match.
            Case "This device is disabled. "
                Label1141.ForeColor = lblred.BackColor
                imga4.Image = ImageListdiag.Images(0)
                imga4.Visible = True

            Case "System failure. If changing the device driver is ineffective, see the hardware documentation."
                Label1141.ForeColor = lblred.BackColor
                imga4.Image = ImageListdiag.Images(0)
                imga4.Visible = True

            Case "Device is not present, not working properly, or does not have all of its drivers installed."
                Label1141.ForeColor = lblred.BackColor
                imga4.Image = ImageListdiag.Images(0)
                imga4.Visible = True

            Case "Windows is still setting up the device."
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            Case "Device is not working properly. Windows is still installing the device."
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            Case "Device does not have valid log configuration."
                Label1141.ForeColor = lblyellow.BackColor
                imga4.Image = ImageListdiag.Images(1)
                imga4.Visible = True

            Case "Device drivers are not installed."
                Label1141.ForeColor = lblred.BackColor
                imga4.Image = ImageListdiag.Images(0)
                imga4.Visible = True

            Case "Device is disabled. The device firmware did not provide the required resources."
                Label1141.ForeColor = lblred.BackColor
                imga4.Image = ImageListdiag.Images(0)
                imga4.Visible = True

            Case "Device is using an IRQ resource that another device is using."
                Label1141.ForeColor = lblred.BackColor
                imga4.Image = ImageListdiag.Images(0)
                imga4.Visible = True

            Case "Device is not working properly. Windows cannot load the required device drivers."
                Label1141.ForeColor = lblred.BackColor
                imga4.Image = ImageListdiag.Images(0)
                imga4.Visible = True

        End Select

        ' The literal "null" means no error description. Label1142 then stays empty from the reset
        ' above and label1151 stays hidden.
        If lb3(ci) <> "null" Then
            Label1142.Text = lb3(ci)
            Label1151.Visible = True
        End If

        ' "0" counts as no last error code. Any other value, even an empty string, is shown and
        ' brings up label1150.
        If lb4(ci) <> "0" Then
            Label1143.Text = lb4(ci)
            label1150.Visible = True
        End If

        Label1144.Text = lb5(ci)

        ' Like lb1, lb5 is lowercased before matching. "OK" becomes "ok" and turns green with
        ' Images(2), while "Pred Fail" becomes "pred fail" and turns red with Images(0).
        Select Case (lb5(ci)).ToLower
            Case ""
                Label1152.Visible = True
            Case "null"
                Label1152.Visible = False
            Case "safe"
                Label1144.ForeColor = lblgreen.BackColor
                imga1.Image = ImageListdiag.Images(2)
                imga1.Visible = True

            Case "ok"
                Label1144.ForeColor = lblgreen.BackColor
                imga1.Image = ImageListdiag.Images(2)
                imga1.Visible = True

            ' "error", "degraded", "pred fail", "stressed" and "nonrecover" are the red status
            ' values. "stopping", "no contact" and "lost comm" are yellow.
            Case "error"
                Label1144.ForeColor = lblred.BackColor
                imga1.Image = ImageListdiag.Images(0)
                imga1.Visible = True

            Case "degraded"
                Label1144.ForeColor = lblred.BackColor
                imga1.Image = ImageListdiag.Images(0)
                imga1.Visible = True

            Case "unknown"
                Label1144.ForeColor = lblgreen.BackColor
                imga1.Image = ImageListdiag.Images(2)
                imga1.Visible = True

            Case "pred fail"
                Label1144.ForeColor = lblred.BackColor
                imga1.Image = ImageListdiag.Images(0)
                imga1.Visible = True

            Case "starting"
                Label1144.ForeColor = lblgreen.BackColor
                imga1.Image = ImageListdiag.Images(2)
                imga1.Visible = True

            Case "stopping"
                Label1144.ForeColor = lblyellow.BackColor
                imga1.Image = ImageListdiag.Images(1)
                imga1.Visible = True

            Case "service"
                Label1144.ForeColor = lblgreen.BackColor
                imga1.Image = ImageListdiag.Images(2)
                imga1.Visible = True

            Case "stressed"
                Label1144.ForeColor = lblred.BackColor
                imga1.Image = ImageListdiag.Images(0)
                imga1.Visible = True

            Case "nonrecover"
                Label1144.ForeColor = lblred.BackColor
                imga1.Image = ImageListdiag.Images(0)
                imga1.Visible = True

            Case "no contact"
                Label1144.ForeColor = lblyellow.BackColor
                imga1.Image = ImageListdiag.Images(1)
                imga1.Visible = True

            Case "lost comm"
                Label1144.ForeColor = lblyellow.BackColor
                imga1.Image = ImageListdiag.Images(1)
                imga1.Visible = True

        End Select

        Label1145.Text = lb6(ci)
        ' statusinfo holds the lowercased status info, so the cases below compare regardless of letter
        ' case.
        Dim statusinfo = ""
        statusinfo = lb6(ci)
        statusinfo = statusinfo.ToLower

        ' Only five status info values get a colour. "Disabled" lowercases to "disabled" and is
        ' drawn yellow with Images(1). "Enabled", "Other", "Unknown" and "Not Applicable" are
        ' drawn green.
        Select Case statusinfo

            Case ""
                label1146.Visible = True
            Case "null"
                label1146.Visible = False
            Case "other"
                Label1145.ForeColor = lblgreen.BackColor
                Imga2.Image = ImageListdiag.Images(2)
                Imga2.Visible = True
            Case "unknown"
                Label1145.ForeColor = lblgreen.BackColor
                Imga2.Image = ImageListdiag.Images(2)
                Imga2.Visible = True
            Case "enabled"
                Label1145.ForeColor = lblgreen.BackColor
                Imga2.Image = ImageListdiag.Images(2)
                Imga2.Visible = True
            Case "disabled"
                Label1145.ForeColor = lblyellow.BackColor
                Imga2.Image = ImageListdiag.Images(1)
                Imga2.Visible = True
            Case "not applicable"
                Label1145.ForeColor = lblgreen.BackColor
                Imga2.Image = ImageListdiag.Images(2)
                Imga2.Visible = True
        End Select

        Label58.Text = lb7(ci)

        ' Only an empty name gets the placeholder, which then also appears in the summary as
        ' "Name: No name found...". A name of "null" is shown as it stands.
        If lb7(ci) = "" Then
            Label58.Text = "No name found..."
        End If

        ' The summary is read back from the labels, so it must stay after every label is set. It
        ' carries the reset and placeholder texts rather than the raw values. The error
        ' description line comes from Label1142 (lb3) and the last error code line from Label1143
        ' (lb4).
        Dim crlf As String = vbCrLf
        ' Label1135, Label1136 and Label1138 are not set in this method, so the first two summary
        ' lines use whatever those labels already hold. The first line is built as "Label1135 text
        ' : Label1136 text".
        Dim summary As String = Label1135.Text & " : "
        summary = summary + Label1136.Text & crlf
        summary = summary & "Probe Sensor: " & Label1138.Text & crlf
        summary = summary & "Channel Properties: " & Label1.Text & crlf
        summary = summary & "Name: " & Label58.Text & crlf
        summary = summary & "Status: " & Label1144.Text & crlf
        summary = summary & "Status Info: " & Label1145.Text & crlf
        ' The summary order (status, status info, availability, error code) differs from the order
        ' the labels were filled in. Each line ends with vbCrLf.
        summary = summary & "Availability: " & Label1140.Text & crlf
        summary = summary & "Config Manager Error Code: " & Label1141.Text & crlf
        summary = summary & "Error Description: " & Label1142.Text & crlf
        summary = summary & "Last Error Code: " & Label1143.Text & crlf
        ' The whole summary replaces TextBox2's previous text on every call, so nothing from an
        ' earlier entry is kept.
        TextBox2.Text = summary

    End Sub

#End Region

End Class
