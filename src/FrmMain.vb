' Declares the main Windows Forms window as a partial class: the controls it shows, each held in a
' WithEvents field so event handlers can attach with Handles clauses, and a large block of
' form-level state. No logic runs here. Every field starts at its type's default value (0, False,
' Nothing or Date.MinValue) and keeps whatever a method of the form last assigned, so every method
' sees values written by the others. Array fields start as Nothing and must be sized with ReDim,
' or assigned, before any element is read.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the same assembly reach these controls directly. WithEvents means
    ''' that assigning a new instance to a field moves its Handles-bound handlers to the new control
    ''' and detaches them from the old one.
    ''' </summary>
    Friend WithEvents label1146 As System.Windows.Forms.Label
    Friend WithEvents Label1152 As System.Windows.Forms.Label
    Friend WithEvents label1148 As System.Windows.Forms.Label
    Friend WithEvents Label1151 As System.Windows.Forms.Label
    Friend WithEvents label1150 As System.Windows.Forms.Label
    Friend WithEvents lblgreen As System.Windows.Forms.Label
    Friend WithEvents lblred As System.Windows.Forms.Label
    Friend WithEvents lblyellow As System.Windows.Forms.Label
    Friend WithEvents Label1135 As System.Windows.Forms.Label
    Friend WithEvents Label1138 As System.Windows.Forms.Label
    Friend WithEvents Label1136 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PanelA As System.Windows.Forms.Panel
    Friend WithEvents Pic2a As System.Windows.Forms.PictureBox
    Friend WithEvents Pic1a As System.Windows.Forms.PictureBox
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents picselecta2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picselecta1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents pica5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6a As System.Windows.Forms.Label
    Friend WithEvents Label5a As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox46 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents pic8a As System.Windows.Forms.PictureBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents picselecta3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents picmemu As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4b As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4a As System.Windows.Forms.PictureBox
    Friend WithEvents lblpercent As System.Windows.Forms.Label
    Friend WithEvents picpercent As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblscan As System.Windows.Forms.Label
    Friend WithEvents lblitemno As System.Windows.Forms.Label
    Friend WithEvents lbltime As System.Windows.Forms.Label
    Friend WithEvents lbldet As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_down As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lbl_warn As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents picStart As System.Windows.Forms.PictureBox
    Friend WithEvents PanelB As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    ''' <summary>
    ''' A NotifyIcon is a component, not a control, so it never appears in the form's Controls
    ''' collection. Its icon stays in the notification area while Visible is True and goes away when
    ''' it is hidden or disposed.
    ''' </summary>
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents PictureBox48 As System.Windows.Forms.PictureBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents PictureBox49 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox51 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox50 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox38 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Menu items and separators are ToolStrip items rather than controls, so they only appear once
    ''' added to a strip's Items collection. WithEvents lets their Click handlers bind through
    ''' Handles.
    ''' </summary>
    Friend WithEvents PurchasePremiumVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewYourAccountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbllp7 As System.Windows.Forms.Label
    Friend WithEvents lblversion As System.Windows.Forms.Label
    Friend WithEvents lblwp As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents lblcom As System.Windows.Forms.Label
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    ''' <summary>
    ''' These buttons raise Click only while Enabled is True, and declaring them WithEvents is what
    ''' lets Handles-based handlers bind to that event.
    ''' </summary>
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblug As System.Windows.Forms.Label
    Friend WithEvents picpcd As System.Windows.Forms.PictureBox
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label

    ''' <summary>
    ''' From here on the fields are plain form state rather than controls. Private fields are
    ''' visible only inside FrmMain, while the Public ones can be read and changed by any code
    ''' holding a reference to the form.
    ''' </summary>
    Private lgdir As Integer
    Private shttyp As Integer
    Private srtrec As Integer
    Private prw As Boolean
    Private isaut As String
    Private lgrectot As Integer
    Private err_pos As Integer
    Private err_count As Integer
    ''' <summary>
    ''' Because these Integer fields are Public and start at 0, code outside this class can also
    ''' write them, so a value found here need not come from FrmMain alone.
    ''' </summary>
    Public detc As Integer
    Public pagno As Integer
    Public diag_up As Integer
    Public diag_warn As Integer
    Public diag_down As Integer
    Public sec As Integer
    Public c_perc As Integer
    ''' <summary>
    ''' Defaults to False until some method sets it.
    ''' </summary>
    Public diag_stop As Boolean
    Public itno As Integer
    Private s_typ As Integer
    Private lbno As Integer
    Private ci As Integer
    Private senname As String
    Private sta As String
    Private didone As Boolean
    Private ldstate As Integer
    Private msw As Integer
    Private strup As Boolean
    Private wmprobe As String
    Private cuprostatus As Integer
    Private log_group As String
    Private wmiuser As String
    Private wmipsw As String
    Private sntem As Integer
    Private lprobe As String
    Private sen_diag As String
    Private adminuser As String
    Private adminpw As String
    Private ipa As Integer
    Private uname As String
    Private pw As String
    Private SystemName As String
    ''' <summary>
    ''' Arrays declared with empty parentheses have no elements yet: the variable is Nothing, so
    ''' indexing it or reading Length throws NullReferenceException until ReDim sizes it. ReDim
    ''' without Preserve also discards any existing elements.
    ''' </summary>
    Private add_ip() As String
    Private add_name() As String
    Private add_usr() As String
    Private add_pw() As String
    Private sys_active() As Boolean
    ''' <summary>
    ''' A Public counter that starts at 0. The language does not tie it to the length of any array
    ''' here, so it must be kept in step by whatever code changes either.
    ''' </summary>
    Public ipdbcnt As Integer
    Private delsenno As Integer
    Private sens_total As Integer
    Private senuse As Integer
    ''' <summary>
    ''' Date fields default to Date.MinValue, so subtracting one from Now before it is assigned
    ''' yields a very large interval rather than an error.
    ''' </summary>
    Private senscrt As Date
    Private setscrt As Date
    Private startscrt As Date
    Private delscrt As Date
    Private dpath As String
    Private last_csens As Integer
    Private tco5 As Integer
    Private ststate As Integer
    Private tstvar As Integer
    Private gtdn As Boolean
    Private gtwa As Boolean
    Private times_alarm As Integer
    Private sout As String
    Private sfn As String
    ''' <summary>
    ''' Each sen_ array has its own element type and must be sized separately. After ReDim, String
    ''' elements are Nothing, numeric ones 0, Boolean ones False and Date ones Date.MinValue.
    ''' </summary>
    Private sen_tec() As String
    Private sen_time() As Double
    Private sen_email() As Boolean
    Private log_date As Date
    Private log_parent As String
    Private log_lmsg As String
    Private log_status As String
    Private log_name As String
    Private log_probe As String
    Private last_staus As String
    Private logcode As String
    Private sen_count() As Integer
    Private apath As String
    Private spath As String
    Private sen_dgnos() As String
    Private sen_pause() As Integer
    ''' <summary>
    ''' sen_lastvalue5 holds Integer while its high and low neighbours hold Double. An implicit
    ''' Double-to-Integer assignment does not compile under Option Strict On; with it Off, the value
    ''' rounds to the nearest even on halves, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Private sen_lastvalue5() As Integer
    Private sen_highvalue5() As Double
    Private sen_lowvalue5() As Double
    Private sen_inht() As String
    Private sen_lastvalue6() As Integer
    Private sen_highvalue6() As Double
    Private sen_lowvalue6() As Double
    ''' <summary>
    ''' Each element of these Date arrays is Date.MinValue right after ReDim, so code that tests for
    ''' an unset entry has to compare against that value, not Nothing.
    ''' </summary>
    Private sen_scandate() As Date
    Private sen_lupdate() As Date
    Private sen_downdate() As Date
    Private sen_adddate() As Date
    Private sen_alarmtimes() As Integer
    Private sen_alarmmaths() As String
    ''' <summary>
    ''' sens_alarm_times and sen_alarmtimes are distinct arrays, so sizing or writing one leaves the
    ''' other unchanged.
    ''' </summary>
    Private sens_alarm_times() As Integer
    Private sen_sensno() As Integer
    Private sen_tmdown() As String
    Private sen_tmup() As String
    Private sen_lmsg() As String
    ''' <summary>
    ''' no_sens and noof_sens are independent Integers, both 0 until assigned.
    ''' </summary>
    Private no_sens As Integer
    Private noof_sens As Integer
    Private sen_trigger() As Integer
    Private sen_mail() As Integer
    Private sen_id() As Integer
    Private sen_name() As String
    Private sen_parent() As String
    Private sen_alarm() As Integer
    Private sen_priority() As Integer
    Private sen_status() As String
    Private sen_message() As String
    Private sen_lastvalue() As Double
    Private sen_highvalue() As Double
    Private sen_lowvalue() As Double
    Private sen_probegrp() As String
    Private sen_nodeid() As String
    Private sen_channel() As Integer
    Private sen_conntype() As Integer
    Private alarm_times() As Integer
    Private sen_em() As Integer
    Private sen_last() As String
    Private sen_downtime() As Double
    Private sen_uptime() As Double
    ''' <summary>
    ''' Like ipdbcnt, these counters are Public, so other classes can read or set them directly.
    ''' </summary>
    Public lidbcnt As Integer
    Public setdbcnt As Integer
    Private mins As Integer
    Private hrs As Integer
    Private tglwmi As String
    Private tmnwmi As String
    Private tmpwmi As String
    Private wmi_formfactor As String
    Private fno As Integer
    Private match_pos As Integer
    Private nofit As Integer
    Private wmi_name As String
    Private wmi_iftype As String
    Private glwmi As String
    Private mnwmi As String
    Private nomins As Integer
    ''' <summary>
    ''' Typed As Object, crlf can hold any value. A value type stored in it is boxed, and members
    ''' used on it are resolved only at run time, which requires Option Strict Off.
    ''' </summary>
    Private crlf As Object
    Private fsout As String
    Private cardty As String
    Private kmnwmi As String
    Private bglwmi As String
    Private ep1 As Integer
    Private ep2 As Integer
    Private ep3 As Integer
    Private ep4 As Integer
    Private sbpath As String
    Private wmi_maker As String
    Private tmpstatus As String
    ''' <summary>
    ''' tmpcolr is also As Object, so a value assigned to it must be cast back to its real type
    ''' before typed use.
    ''' </summary>
    Private tmpcolr As Object
    Private wmi_desc As String
    Private sen_date As Date
    ''' <summary>
    ''' A class-level i keeps its value between calls and is shared by every method of the form that
    ''' uses it instead of a local. If a method calls another that also assigns i, the caller's
    ''' value has changed on return.
    ''' </summary>
    Private i As Integer
    Private mad As Integer
    ''' <summary>
    ''' The dlog_ and dlprobe fields are separate from the log_ and lprobe fields above, so writing
    ''' one set does not update the other.
    ''' </summary>
    Private dlog_lmsg As String
    Private dlog_parent As String
    Private dlog_status As String
    Private dlprobe As String
    Private dlogcode As String
End Class
