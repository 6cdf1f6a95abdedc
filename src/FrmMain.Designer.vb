Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.PictureBox46 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.picmemu = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4a = New System.Windows.Forms.PictureBox()
        Me.PictureBox4b = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.picpcd = New System.Windows.Forms.PictureBox()
        Me.PicPC = New System.Windows.Forms.PictureBox()
        Me.lbltpc = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblsystem = New System.Windows.Forms.Label()
        Me.PicHeading = New System.Windows.Forms.PictureBox()
        Me.lblheading = New System.Windows.Forms.Label()
        Me.PanelA = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picselecta1 = New System.Windows.Forms.PictureBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.picselecta2 = New System.Windows.Forms.PictureBox()
        Me.lblp1 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.picselecta3 = New System.Windows.Forms.PictureBox()
        Me.Lblp2 = New System.Windows.Forms.Label()
        Me.Pic1a = New System.Windows.Forms.PictureBox()
        Me.Pic2a = New System.Windows.Forms.PictureBox()
        Me.pic8a = New System.Windows.Forms.PictureBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label5a = New System.Windows.Forms.Label()
        Me.Label6a = New System.Windows.Forms.Label()
        Me.pica5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox49 = New System.Windows.Forms.PictureBox()
        Me.PictureBox50 = New System.Windows.Forms.PictureBox()
        Me.PictureBox51 = New System.Windows.Forms.PictureBox()
        Me.lblug = New System.Windows.Forms.Label()
        Me.Picprevious = New System.Windows.Forms.PictureBox()
        Me.PictureBox39 = New System.Windows.Forms.PictureBox()
        Me.PictureBox47 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PanelB = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblp4 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblp5 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblp6 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lbllp7 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.picStart = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox38 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblscan = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblitemno = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbltime = New System.Windows.Forms.Label()
        Me.lbldet = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblpercent = New System.Windows.Forms.Label()
        Me.picpercent = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.PictureBox21 = New System.Windows.Forms.PictureBox()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.PictureBox31 = New System.Windows.Forms.PictureBox()
        Me.PictureBox24 = New System.Windows.Forms.PictureBox()
        Me.PictureBox25 = New System.Windows.Forms.PictureBox()
        Me.PictureBox26 = New System.Windows.Forms.PictureBox()
        Me.PictureBox27 = New System.Windows.Forms.PictureBox()
        Me.PictureBox28 = New System.Windows.Forms.PictureBox()
        Me.PictureBox29 = New System.Windows.Forms.PictureBox()
        Me.PictureBox43 = New System.Windows.Forms.PictureBox()
        Me.PictureBox37 = New System.Windows.Forms.PictureBox()
        Me.PictureBox32 = New System.Windows.Forms.PictureBox()
        Me.PictureBox33 = New System.Windows.Forms.PictureBox()
        Me.PictureBox36 = New System.Windows.Forms.PictureBox()
        Me.PictureBox34 = New System.Windows.Forms.PictureBox()
        Me.PictureBox35 = New System.Windows.Forms.PictureBox()
        Me.PictureBox23 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.PictureBox30 = New System.Windows.Forms.PictureBox()
        Me.PictureBox41 = New System.Windows.Forms.PictureBox()
        Me.PictureBox42 = New System.Windows.Forms.PictureBox()
        Me.PictureBox44 = New System.Windows.Forms.PictureBox()
        Me.PictureBox45 = New System.Windows.Forms.PictureBox()
        Me.PictureBox40 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbl_warn = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lbl_down = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblgr = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Picbocerr = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.PicBack = New System.Windows.Forms.PictureBox()
        Me.lblwp = New System.Windows.Forms.Label()
        Me.picforw = New System.Windows.Forms.PictureBox()
        Me.panelcustom = New System.Windows.Forms.Panel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.CheckBox18 = New System.Windows.Forms.CheckBox()
        Me.CheckBox19 = New System.Windows.Forms.CheckBox()
        Me.CheckBox20 = New System.Windows.Forms.CheckBox()
        Me.CheckBox21 = New System.Windows.Forms.CheckBox()
        Me.CheckBox22 = New System.Windows.Forms.CheckBox()
        Me.CheckBox23 = New System.Windows.Forms.CheckBox()
        Me.CheckBox24 = New System.Windows.Forms.CheckBox()
        Me.CheckBox25 = New System.Windows.Forms.CheckBox()
        Me.CheckBox26 = New System.Windows.Forms.CheckBox()
        Me.CheckBox27 = New System.Windows.Forms.CheckBox()
        Me.CheckBox28 = New System.Windows.Forms.CheckBox()
        Me.CheckBox29 = New System.Windows.Forms.CheckBox()
        Me.CheckBox30 = New System.Windows.Forms.CheckBox()
        Me.CheckBox31 = New System.Windows.Forms.CheckBox()
        Me.CheckBox32 = New System.Windows.Forms.CheckBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblcs = New System.Windows.Forms.Label()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.lblcom = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.label1132 = New System.Windows.Forms.Label()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ImageButton0 = New System.Windows.Forms.Button()
        Me.lblbut0 = New System.Windows.Forms.Label()
        Me.ImageButton1 = New System.Windows.Forms.Button()
        Me.lblbut1 = New System.Windows.Forms.Label()
        Me.ImageButton2 = New System.Windows.Forms.Button()
        Me.lblbut2 = New System.Windows.Forms.Label()
        Me.ImageButton3 = New System.Windows.Forms.Button()
        Me.lblbut3 = New System.Windows.Forms.Label()
        Me.ImageButton4 = New System.Windows.Forms.Button()
        Me.lblbut4 = New System.Windows.Forms.Label()
        Me.ImageButton5 = New System.Windows.Forms.Button()
        Me.lblbut5 = New System.Windows.Forms.Label()
        Me.ImageButton6 = New System.Windows.Forms.Button()
        Me.lblbut6 = New System.Windows.Forms.Label()
        Me.ImageButton7 = New System.Windows.Forms.Button()
        Me.lblbut7 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1135 = New System.Windows.Forms.Label()
        Me.Label1136 = New System.Windows.Forms.Label()
        Me.Label1138 = New System.Windows.Forms.Label()
        Me.lblbg = New System.Windows.Forms.Label()
        Me.imga3 = New System.Windows.Forms.PictureBox()
        Me.Label1140 = New System.Windows.Forms.Label()
        Me.label1149 = New System.Windows.Forms.Label()
        Me.imga4 = New System.Windows.Forms.PictureBox()
        Me.Label1141 = New System.Windows.Forms.Label()
        Me.label1148 = New System.Windows.Forms.Label()
        Me.Label1151 = New System.Windows.Forms.Label()
        Me.Label1142 = New System.Windows.Forms.Label()
        Me.label1150 = New System.Windows.Forms.Label()
        Me.Label1143 = New System.Windows.Forms.Label()
        Me.imga1 = New System.Windows.Forms.PictureBox()
        Me.Label1144 = New System.Windows.Forms.Label()
        Me.Label1152 = New System.Windows.Forms.Label()
        Me.Imga2 = New System.Windows.Forms.PictureBox()
        Me.Label1145 = New System.Windows.Forms.Label()
        Me.label1146 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.lblgreen = New System.Windows.Forms.Label()
        Me.lblred = New System.Windows.Forms.Label()
        Me.lblyellow = New System.Windows.Forms.Label()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblnd = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblpause = New System.Windows.Forms.Label()
        Me.panelsheet = New System.Windows.Forms.Panel()
        Me.PictureBox48 = New System.Windows.Forms.PictureBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.picu1 = New System.Windows.Forms.PictureBox()
        Me.lbla1 = New System.Windows.Forms.Label()
        Me.lblm1 = New System.Windows.Forms.Label()
        Me.lbld1 = New System.Windows.Forms.Label()
        Me.picu2 = New System.Windows.Forms.PictureBox()
        Me.lbla2 = New System.Windows.Forms.Label()
        Me.lblm2 = New System.Windows.Forms.Label()
        Me.lbld2 = New System.Windows.Forms.Label()
        Me.picu3 = New System.Windows.Forms.PictureBox()
        Me.lbla3 = New System.Windows.Forms.Label()
        Me.lblm3 = New System.Windows.Forms.Label()
        Me.lbld3 = New System.Windows.Forms.Label()
        Me.picu4 = New System.Windows.Forms.PictureBox()
        Me.lbla4 = New System.Windows.Forms.Label()
        Me.lblm4 = New System.Windows.Forms.Label()
        Me.lbld4 = New System.Windows.Forms.Label()
        Me.picu5 = New System.Windows.Forms.PictureBox()
        Me.lbla5 = New System.Windows.Forms.Label()
        Me.lblm5 = New System.Windows.Forms.Label()
        Me.lbld5 = New System.Windows.Forms.Label()
        Me.picu6 = New System.Windows.Forms.PictureBox()
        Me.lbla6 = New System.Windows.Forms.Label()
        Me.lblm6 = New System.Windows.Forms.Label()
        Me.lbld6 = New System.Windows.Forms.Label()
        Me.picu7 = New System.Windows.Forms.PictureBox()
        Me.lbla7 = New System.Windows.Forms.Label()
        Me.lblm7 = New System.Windows.Forms.Label()
        Me.lbld7 = New System.Windows.Forms.Label()
        Me.picu8 = New System.Windows.Forms.PictureBox()
        Me.lbla8 = New System.Windows.Forms.Label()
        Me.lblm8 = New System.Windows.Forms.Label()
        Me.lbld8 = New System.Windows.Forms.Label()
        Me.picu9 = New System.Windows.Forms.PictureBox()
        Me.lbla9 = New System.Windows.Forms.Label()
        Me.lblm9 = New System.Windows.Forms.Label()
        Me.lbld9 = New System.Windows.Forms.Label()
        Me.picu10 = New System.Windows.Forms.PictureBox()
        Me.lbla10 = New System.Windows.Forms.Label()
        Me.lblm10 = New System.Windows.Forms.Label()
        Me.lbld10 = New System.Windows.Forms.Label()
        Me.picu11 = New System.Windows.Forms.PictureBox()
        Me.lbla11 = New System.Windows.Forms.Label()
        Me.lblm11 = New System.Windows.Forms.Label()
        Me.lbld11 = New System.Windows.Forms.Label()
        Me.picu12 = New System.Windows.Forms.PictureBox()
        Me.lbla12 = New System.Windows.Forms.Label()
        Me.lblm12 = New System.Windows.Forms.Label()
        Me.lbld12 = New System.Windows.Forms.Label()
        Me.picu13 = New System.Windows.Forms.PictureBox()
        Me.lbla13 = New System.Windows.Forms.Label()
        Me.lblm13 = New System.Windows.Forms.Label()
        Me.lbld13 = New System.Windows.Forms.Label()
        Me.picu14 = New System.Windows.Forms.PictureBox()
        Me.lbla14 = New System.Windows.Forms.Label()
        Me.lblm14 = New System.Windows.Forms.Label()
        Me.lbld14 = New System.Windows.Forms.Label()
        Me.picu15 = New System.Windows.Forms.PictureBox()
        Me.lbla15 = New System.Windows.Forms.Label()
        Me.lblm15 = New System.Windows.Forms.Label()
        Me.lbld15 = New System.Windows.Forms.Label()
        Me.picu16 = New System.Windows.Forms.PictureBox()
        Me.lbla16 = New System.Windows.Forms.Label()
        Me.lblm16 = New System.Windows.Forms.Label()
        Me.lbld16 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblfirst = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lbllast = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lbldn = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lbllt = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtun = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtpw = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.lblerr = New System.Windows.Forms.Label()
        Me.lblprobe = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lblversion = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList4 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList5 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListdiag = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListtv = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HardwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ActivateSubscriptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicenseDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewYourAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchasePremiumVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutGalmeVelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitGalmeVelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel6.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.panelcustom.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.panelsheet.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel27.SuspendLayout()
        CType(Me.PictureBox46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picmemu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picpcd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicHeading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picselecta1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picselecta2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picselecta3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic1a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic2a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic8a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pica5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picprevious, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picpercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picbocerr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picforw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imga3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imga4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imga1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Imga2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picu3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picu4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picu5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picu6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picu7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picu8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picu9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picu10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picu11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picu12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picu13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picu14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picu15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picu16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.PictureBox46)
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Controls.Add(Me.picmemu)
        Me.Panel6.Controls.Add(Me.PictureBox2)
        Me.Panel6.Controls.Add(Me.PictureBox5)
        Me.Panel6.Controls.Add(Me.PictureBox4a)
        Me.Panel6.Controls.Add(Me.PictureBox4b)
        Me.Panel6.Controls.Add(Me.PictureBox11)
        Me.Panel6.Controls.Add(Me.PictureBox12)
        Me.Panel6.Controls.Add(Me.PictureBox13)
        Me.Panel6.Controls.Add(Me.PictureBox14)
        Me.Panel6.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(996, 40)
        Me.Panel6.TabIndex = 0
        '
        'PictureBox46
        '
        Me.PictureBox46.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox46.Location = New System.Drawing.Point(6, 4)
        Me.PictureBox46.Name = "PictureBox46"
        Me.PictureBox46.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox46.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox46.TabIndex = 0
        Me.PictureBox46.TabStop = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(44, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(330, 18)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Zenvetix PC Diagnostics - FREE "
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(380, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(260, 16)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "PC hardware diagnostics"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(800, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Menu"
        '
        'picmemu
        '
        Me.picmemu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picmemu.ContextMenuStrip = Me.ContextMenuStrip1
        Me.picmemu.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.picmemu.Location = New System.Drawing.Point(844, 4)
        Me.picmemu.Name = "picmemu"
        Me.picmemu.Size = New System.Drawing.Size(32, 32)
        Me.picmemu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picmemu.TabIndex = 4
        Me.picmemu.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox2.Location = New System.Drawing.Point(884, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox5.Location = New System.Drawing.Point(924, 4)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 6
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4a
        '
        Me.PictureBox4a.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox4a.Location = New System.Drawing.Point(600, 4)
        Me.PictureBox4a.Name = "PictureBox4a"
        Me.PictureBox4a.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4a.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4a.TabIndex = 7
        Me.PictureBox4a.TabStop = False
        Me.PictureBox4a.Visible = False
        '
        'PictureBox4b
        '
        Me.PictureBox4b.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox4b.Location = New System.Drawing.Point(600, 4)
        Me.PictureBox4b.Name = "PictureBox4b"
        Me.PictureBox4b.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4b.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4b.TabIndex = 8
        Me.PictureBox4b.TabStop = False
        Me.PictureBox4b.Visible = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox11.Location = New System.Drawing.Point(640, 4)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 9
        Me.PictureBox11.TabStop = False
        Me.PictureBox11.Visible = False
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox12.Location = New System.Drawing.Point(640, 4)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.TabIndex = 10
        Me.PictureBox12.TabStop = False
        Me.PictureBox12.Visible = False
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox13.Location = New System.Drawing.Point(680, 4)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox13.TabIndex = 11
        Me.PictureBox13.TabStop = False
        Me.PictureBox13.Visible = False
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox14.Location = New System.Drawing.Point(680, 4)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox14.TabIndex = 12
        Me.PictureBox14.TabStop = False
        Me.PictureBox14.Visible = False
        '
        'picpcd
        '
        Me.picpcd.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.picpcd.Location = New System.Drawing.Point(40, 60)
        Me.picpcd.Name = "picpcd"
        Me.picpcd.Size = New System.Drawing.Size(200, 80)
        Me.picpcd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picpcd.TabIndex = 1
        Me.picpcd.TabStop = False
        '
        'PicPC
        '
        Me.PicPC.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PicPC.Location = New System.Drawing.Point(477, 66)
        Me.PicPC.Name = "PicPC"
        Me.PicPC.Size = New System.Drawing.Size(80, 70)
        Me.PicPC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicPC.TabIndex = 2
        Me.PicPC.TabStop = False
        '
        'lbltpc
        '
        Me.lbltpc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltpc.Location = New System.Drawing.Point(565, 75)
        Me.lbltpc.Name = "lbltpc"
        Me.lbltpc.Size = New System.Drawing.Size(300, 18)
        Me.lbltpc.TabIndex = 3
        Me.lbltpc.Text = "This Computer"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(565, 93)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(300, 16)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Computer name:"
        Me.Label20.Visible = False
        '
        'lblsystem
        '
        Me.lblsystem.Location = New System.Drawing.Point(565, 110)
        Me.lblsystem.Name = "lblsystem"
        Me.lblsystem.Size = New System.Drawing.Size(300, 18)
        Me.lblsystem.TabIndex = 5
        Me.lblsystem.Text = ""
        '
        'PicHeading
        '
        Me.PicHeading.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PicHeading.Location = New System.Drawing.Point(251, 152)
        Me.PicHeading.Name = "PicHeading"
        Me.PicHeading.Size = New System.Drawing.Size(32, 32)
        Me.PicHeading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicHeading.TabIndex = 6
        Me.PicHeading.TabStop = False
        '
        'lblheading
        '
        Me.lblheading.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblheading.Location = New System.Drawing.Point(293, 155)
        Me.lblheading.Name = "lblheading"
        Me.lblheading.Size = New System.Drawing.Size(500, 22)
        Me.lblheading.TabIndex = 7
        Me.lblheading.Text = "Choose a task, then click the arrow to go on."
        '
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.Panel4)
        Me.PanelA.Controls.Add(Me.Label2)
        Me.PanelA.Controls.Add(Me.picselecta1)
        Me.PanelA.Controls.Add(Me.Panel13)
        Me.PanelA.Controls.Add(Me.Label3)
        Me.PanelA.Controls.Add(Me.picselecta2)
        Me.PanelA.Controls.Add(Me.lblp1)
        Me.PanelA.Controls.Add(Me.Panel7)
        Me.PanelA.Controls.Add(Me.Label4)
        Me.PanelA.Controls.Add(Me.picselecta3)
        Me.PanelA.Controls.Add(Me.Lblp2)
        Me.PanelA.Controls.Add(Me.Pic1a)
        Me.PanelA.Controls.Add(Me.Pic2a)
        Me.PanelA.Controls.Add(Me.pic8a)
        Me.PanelA.Controls.Add(Me.Panel5)
        Me.PanelA.Location = New System.Drawing.Point(165, 189)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(672, 376)
        Me.PanelA.TabIndex = 8
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel4.Location = New System.Drawing.Point(24, 12)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(200, 196)
        Me.Panel4.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 212)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "P.C Hardware Status"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picselecta1
        '
        Me.picselecta1.BackColor = System.Drawing.Color.SteelBlue
        Me.picselecta1.Location = New System.Drawing.Point(24, 234)
        Me.picselecta1.Name = "picselecta1"
        Me.picselecta1.Size = New System.Drawing.Size(200, 6)
        Me.picselecta1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picselecta1.TabIndex = 2
        Me.picselecta1.TabStop = False
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel13.Location = New System.Drawing.Point(236, 12)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(200, 196)
        Me.Panel13.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(236, 212)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "P.C Diagnostic Scan"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picselecta2
        '
        Me.picselecta2.BackColor = System.Drawing.Color.SteelBlue
        Me.picselecta2.Location = New System.Drawing.Point(236, 234)
        Me.picselecta2.Name = "picselecta2"
        Me.picselecta2.Size = New System.Drawing.Size(200, 6)
        Me.picselecta2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picselecta2.TabIndex = 5
        Me.picselecta2.TabStop = False
        Me.picselecta2.Visible = False
        '
        'lblp1
        '
        Me.lblp1.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblp1.Location = New System.Drawing.Point(236, 244)
        Me.lblp1.Name = "lblp1"
        Me.lblp1.Size = New System.Drawing.Size(200, 18)
        Me.lblp1.TabIndex = 6
        Me.lblp1.Text = "Premium"
        Me.lblp1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel7.Location = New System.Drawing.Point(448, 12)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(200, 196)
        Me.Panel7.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(448, 212)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Custom Scan Settings"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picselecta3
        '
        Me.picselecta3.BackColor = System.Drawing.Color.SteelBlue
        Me.picselecta3.Location = New System.Drawing.Point(448, 234)
        Me.picselecta3.Name = "picselecta3"
        Me.picselecta3.Size = New System.Drawing.Size(200, 6)
        Me.picselecta3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picselecta3.TabIndex = 9
        Me.picselecta3.TabStop = False
        Me.picselecta3.Visible = False
        '
        'Lblp2
        '
        Me.Lblp2.ForeColor = System.Drawing.Color.DarkOrange
        Me.Lblp2.Location = New System.Drawing.Point(448, 244)
        Me.Lblp2.Name = "Lblp2"
        Me.Lblp2.Size = New System.Drawing.Size(200, 18)
        Me.Lblp2.TabIndex = 10
        Me.Lblp2.Text = "Premium"
        Me.Lblp2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pic1a
        '
        Me.Pic1a.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.Pic1a.Location = New System.Drawing.Point(24, 282)
        Me.Pic1a.Name = "Pic1a"
        Me.Pic1a.Size = New System.Drawing.Size(80, 80)
        Me.Pic1a.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic1a.TabIndex = 11
        Me.Pic1a.TabStop = False
        '
        'Pic2a
        '
        Me.Pic2a.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.Pic2a.Location = New System.Drawing.Point(24, 282)
        Me.Pic2a.Name = "Pic2a"
        Me.Pic2a.Size = New System.Drawing.Size(80, 80)
        Me.Pic2a.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic2a.TabIndex = 12
        Me.Pic2a.TabStop = False
        Me.Pic2a.Visible = False
        '
        'pic8a
        '
        Me.pic8a.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.pic8a.Location = New System.Drawing.Point(24, 282)
        Me.pic8a.Name = "pic8a"
        Me.pic8a.Size = New System.Drawing.Size(80, 80)
        Me.pic8a.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pic8a.TabIndex = 13
        Me.pic8a.TabStop = False
        Me.pic8a.Visible = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label5a)
        Me.Panel5.Controls.Add(Me.Label6a)
        Me.Panel5.Controls.Add(Me.pica5)
        Me.Panel5.Controls.Add(Me.PictureBox49)
        Me.Panel5.Controls.Add(Me.PictureBox50)
        Me.Panel5.Controls.Add(Me.PictureBox51)
        Me.Panel5.Location = New System.Drawing.Point(110, 282)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(538, 80)
        Me.Panel5.TabIndex = 14
        '
        'Label5a
        '
        Me.Label5a.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5a.Location = New System.Drawing.Point(10, 12)
        Me.Label5a.Name = "Label5a"
        Me.Label5a.Size = New System.Drawing.Size(440, 22)
        Me.Label5a.TabIndex = 0
        Me.Label5a.Text = "P.C Hardware Status"
        '
        'Label6a
        '
        Me.Label6a.Location = New System.Drawing.Point(10, 42)
        Me.Label6a.Name = "Label6a"
        Me.Label6a.Size = New System.Drawing.Size(440, 20)
        Me.Label6a.TabIndex = 1
        Me.Label6a.Text = "Scan P.C."
        '
        'pica5
        '
        Me.pica5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pica5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pica5.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.pica5.Location = New System.Drawing.Point(466, 12)
        Me.pica5.Name = "pica5"
        Me.pica5.Size = New System.Drawing.Size(56, 56)
        Me.pica5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pica5.TabIndex = 2
        Me.pica5.TabStop = False
        '
        'PictureBox49
        '
        Me.PictureBox49.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox49.Location = New System.Drawing.Point(456, 2)
        Me.PictureBox49.Name = "PictureBox49"
        Me.PictureBox49.Size = New System.Drawing.Size(8, 8)
        Me.PictureBox49.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox49.TabIndex = 3
        Me.PictureBox49.TabStop = False
        '
        'PictureBox50
        '
        Me.PictureBox50.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox50.Location = New System.Drawing.Point(400, 2)
        Me.PictureBox50.Name = "PictureBox50"
        Me.PictureBox50.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox50.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox50.TabIndex = 4
        Me.PictureBox50.TabStop = False
        Me.PictureBox50.Visible = False
        '
        'PictureBox51
        '
        Me.PictureBox51.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox51.Location = New System.Drawing.Point(420, 2)
        Me.PictureBox51.Name = "PictureBox51"
        Me.PictureBox51.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox51.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox51.TabIndex = 5
        Me.PictureBox51.TabStop = False
        Me.PictureBox51.Visible = False
        '
        'lblug
        '
        Me.lblug.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblug.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblug.Location = New System.Drawing.Point(400, 573)
        Me.lblug.Name = "lblug"
        Me.lblug.Size = New System.Drawing.Size(420, 20)
        Me.lblug.TabIndex = 9
        Me.lblug.Text = "This choice needs the premium version."
        Me.lblug.Visible = False
        '
        'Picprevious
        '
        Me.Picprevious.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picprevious.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picprevious.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.Picprevious.Location = New System.Drawing.Point(0, 299)
        Me.Picprevious.Name = "Picprevious"
        Me.Picprevious.Size = New System.Drawing.Size(36, 80)
        Me.Picprevious.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picprevious.TabIndex = 10
        Me.Picprevious.TabStop = False
        Me.Picprevious.Visible = False
        '
        'PictureBox39
        '
        Me.PictureBox39.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox39.Location = New System.Drawing.Point(0, 250)
        Me.PictureBox39.Name = "PictureBox39"
        Me.PictureBox39.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox39.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox39.TabIndex = 11
        Me.PictureBox39.TabStop = False
        Me.PictureBox39.Visible = False
        '
        'PictureBox47
        '
        Me.PictureBox47.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox47.Location = New System.Drawing.Point(0, 250)
        Me.PictureBox47.Name = "PictureBox47"
        Me.PictureBox47.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox47.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox47.TabIndex = 12
        Me.PictureBox47.TabStop = False
        Me.PictureBox47.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(0, 716)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'PanelB
        '
        Me.PanelB.Controls.Add(Me.Panel14)
        Me.PanelB.Controls.Add(Me.Label18)
        Me.PanelB.Controls.Add(Me.lblp4)
        Me.PanelB.Controls.Add(Me.Panel15)
        Me.PanelB.Controls.Add(Me.Label19)
        Me.PanelB.Controls.Add(Me.lblp5)
        Me.PanelB.Controls.Add(Me.Panel10)
        Me.PanelB.Controls.Add(Me.Label16)
        Me.PanelB.Controls.Add(Me.Panel8)
        Me.PanelB.Controls.Add(Me.Label14)
        Me.PanelB.Controls.Add(Me.Panel9)
        Me.PanelB.Controls.Add(Me.Label15)
        Me.PanelB.Controls.Add(Me.lblp6)
        Me.PanelB.Controls.Add(Me.Panel12)
        Me.PanelB.Controls.Add(Me.Label17)
        Me.PanelB.Controls.Add(Me.lbllp7)
        Me.PanelB.Location = New System.Drawing.Point(144, 150)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(725, 406)
        Me.PanelB.TabIndex = 14
        Me.PanelB.Visible = False
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel14.Location = New System.Drawing.Point(20, 16)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(210, 140)
        Me.Panel14.TabIndex = 0
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(20, 160)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(210, 20)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Full P.C Scan"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblp4
        '
        Me.lblp4.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblp4.Location = New System.Drawing.Point(20, 180)
        Me.lblp4.Name = "lblp4"
        Me.lblp4.Size = New System.Drawing.Size(210, 18)
        Me.lblp4.TabIndex = 2
        Me.lblp4.Text = "Premium"
        Me.lblp4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel15.Location = New System.Drawing.Point(255, 16)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(210, 140)
        Me.Panel15.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(255, 160)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(210, 20)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Custom Scan"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblp5
        '
        Me.lblp5.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblp5.Location = New System.Drawing.Point(255, 180)
        Me.lblp5.Name = "lblp5"
        Me.lblp5.Size = New System.Drawing.Size(210, 18)
        Me.lblp5.TabIndex = 5
        Me.lblp5.Text = "Premium"
        Me.lblp5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel10.Location = New System.Drawing.Point(490, 16)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(210, 140)
        Me.Panel10.TabIndex = 6
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(490, 160)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(210, 20)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Drives"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel8.Location = New System.Drawing.Point(20, 211)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(210, 140)
        Me.Panel8.TabIndex = 8
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(20, 355)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(210, 20)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "BIOS, CPU and Memory"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel9.Location = New System.Drawing.Point(255, 211)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(210, 140)
        Me.Panel9.TabIndex = 10
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(255, 355)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(210, 20)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "Keyboard and Mouse"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblp6
        '
        Me.lblp6.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblp6.Location = New System.Drawing.Point(255, 375)
        Me.lblp6.Name = "lblp6"
        Me.lblp6.Size = New System.Drawing.Size(210, 18)
        Me.lblp6.TabIndex = 12
        Me.lblp6.Text = "Premium"
        Me.lblp6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel12.Location = New System.Drawing.Point(490, 211)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(210, 140)
        Me.Panel12.TabIndex = 13
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(490, 355)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(210, 20)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "Ports"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbllp7
        '
        Me.lbllp7.ForeColor = System.Drawing.Color.DarkOrange
        Me.lbllp7.Location = New System.Drawing.Point(490, 375)
        Me.lbllp7.Name = "lbllp7"
        Me.lbllp7.Size = New System.Drawing.Size(210, 18)
        Me.lbllp7.TabIndex = 15
        Me.lbllp7.Text = "Premium"
        Me.lbllp7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.picStart)
        Me.Panel1.Controls.Add(Me.PictureBox7)
        Me.Panel1.Controls.Add(Me.PictureBox38)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.lblscan)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.lblitemno)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.lbltime)
        Me.Panel1.Controls.Add(Me.lbldet)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.lblpercent)
        Me.Panel1.Controls.Add(Me.picpercent)
        Me.Panel1.Controls.Add(Me.PictureBox10)
        Me.Panel1.Controls.Add(Me.PictureBox16)
        Me.Panel1.Controls.Add(Me.PictureBox17)
        Me.Panel1.Controls.Add(Me.PictureBox18)
        Me.Panel1.Controls.Add(Me.PictureBox19)
        Me.Panel1.Controls.Add(Me.PictureBox20)
        Me.Panel1.Controls.Add(Me.PictureBox21)
        Me.Panel1.Controls.Add(Me.PictureBox22)
        Me.Panel1.Controls.Add(Me.PictureBox31)
        Me.Panel1.Controls.Add(Me.PictureBox24)
        Me.Panel1.Controls.Add(Me.PictureBox25)
        Me.Panel1.Controls.Add(Me.PictureBox26)
        Me.Panel1.Controls.Add(Me.PictureBox27)
        Me.Panel1.Controls.Add(Me.PictureBox28)
        Me.Panel1.Controls.Add(Me.PictureBox29)
        Me.Panel1.Controls.Add(Me.PictureBox43)
        Me.Panel1.Controls.Add(Me.PictureBox37)
        Me.Panel1.Controls.Add(Me.PictureBox32)
        Me.Panel1.Controls.Add(Me.PictureBox33)
        Me.Panel1.Controls.Add(Me.PictureBox36)
        Me.Panel1.Controls.Add(Me.PictureBox34)
        Me.Panel1.Controls.Add(Me.PictureBox35)
        Me.Panel1.Controls.Add(Me.PictureBox23)
        Me.Panel1.Controls.Add(Me.PictureBox8)
        Me.Panel1.Controls.Add(Me.PictureBox9)
        Me.Panel1.Controls.Add(Me.PictureBox15)
        Me.Panel1.Controls.Add(Me.PictureBox30)
        Me.Panel1.Controls.Add(Me.PictureBox41)
        Me.Panel1.Controls.Add(Me.PictureBox42)
        Me.Panel1.Controls.Add(Me.PictureBox44)
        Me.Panel1.Controls.Add(Me.PictureBox45)
        Me.Panel1.Controls.Add(Me.PictureBox40)
        Me.Panel1.Controls.Add(Me.PictureBox6)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.lbl_warn)
        Me.Panel1.Controls.Add(Me.PictureBox4)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.lbl_down)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.lblgr)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(103, 111)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(781, 397)
        Me.Panel1.TabIndex = 15
        Me.Panel1.Visible = False
        '
        'picStart
        '
        Me.picStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picStart.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.picStart.Location = New System.Drawing.Point(20, 10)
        Me.picStart.Name = "picStart"
        Me.picStart.Size = New System.Drawing.Size(64, 64)
        Me.picStart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picStart.TabIndex = 0
        Me.picStart.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox7.Location = New System.Drawing.Point(740, 4)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 1
        Me.PictureBox7.TabStop = False
        Me.PictureBox7.Visible = False
        '
        'PictureBox38
        '
        Me.PictureBox38.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox38.Location = New System.Drawing.Point(740, 4)
        Me.PictureBox38.Name = "PictureBox38"
        Me.PictureBox38.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox38.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox38.TabIndex = 2
        Me.PictureBox38.TabStop = False
        Me.PictureBox38.Visible = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(100, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 16)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Scanning:"
        '
        'lblscan
        '
        Me.lblscan.Location = New System.Drawing.Point(170, 12)
        Me.lblscan.Name = "lblscan"
        Me.lblscan.Size = New System.Drawing.Size(420, 16)
        Me.lblscan.TabIndex = 4
        Me.lblscan.Text = ""
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(100, 34)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 16)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Item:"
        '
        'lblitemno
        '
        Me.lblitemno.Location = New System.Drawing.Point(170, 34)
        Me.lblitemno.Name = "lblitemno"
        Me.lblitemno.Size = New System.Drawing.Size(100, 16)
        Me.lblitemno.TabIndex = 6
        Me.lblitemno.Text = "0"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(100, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 16)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Time:"
        '
        'lbltime
        '
        Me.lbltime.Location = New System.Drawing.Point(170, 56)
        Me.lbltime.Name = "lbltime"
        Me.lbltime.Size = New System.Drawing.Size(150, 16)
        Me.lbltime.TabIndex = 8
        Me.lbltime.Text = "0 Seconds"
        '
        'lbldet
        '
        Me.lbldet.Location = New System.Drawing.Point(600, 34)
        Me.lbldet.Name = "lbldet"
        Me.lbldet.Size = New System.Drawing.Size(160, 16)
        Me.lbldet.TabIndex = 9
        Me.lbldet.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(20, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Progress:"
        '
        'lblpercent
        '
        Me.lblpercent.Location = New System.Drawing.Point(690, 84)
        Me.lblpercent.Name = "lblpercent"
        Me.lblpercent.Size = New System.Drawing.Size(70, 16)
        Me.lblpercent.TabIndex = 11
        Me.lblpercent.Text = "0 %"
        '
        'picpercent
        '
        Me.picpercent.BackColor = System.Drawing.Color.SteelBlue
        Me.picpercent.Location = New System.Drawing.Point(40, 104)
        Me.picpercent.Name = "picpercent"
        Me.picpercent.Size = New System.Drawing.Size(36, 14)
        Me.picpercent.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picpercent.TabIndex = 12
        Me.picpercent.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox10.Location = New System.Drawing.Point(40, 130)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox10.TabIndex = 13
        Me.PictureBox10.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox10, "PC DVD Diagnostics")
        '
        'PictureBox16
        '
        Me.PictureBox16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox16.Location = New System.Drawing.Point(130, 130)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox16.TabIndex = 14
        Me.PictureBox16.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox16, "PC Fixed Drive Diagnostics")
        '
        'PictureBox17
        '
        Me.PictureBox17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox17.Location = New System.Drawing.Point(220, 130)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox17.TabIndex = 15
        Me.PictureBox17.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox17, "PC Ethernet Diagnostics")
        '
        'PictureBox18
        '
        Me.PictureBox18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox18.Location = New System.Drawing.Point(310, 130)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox18.TabIndex = 16
        Me.PictureBox18.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox18, "PC Fan Diagnostics")
        '
        'PictureBox19
        '
        Me.PictureBox19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox19.Location = New System.Drawing.Point(400, 130)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox19.TabIndex = 17
        Me.PictureBox19.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox19, "PC FireWire Diagnostics")
        '
        'PictureBox20
        '
        Me.PictureBox20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox20.Location = New System.Drawing.Point(490, 130)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox20.TabIndex = 18
        Me.PictureBox20.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox20, "PC Heat Pipe Diagnostics")
        '
        'PictureBox21
        '
        Me.PictureBox21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox21.Location = New System.Drawing.Point(580, 130)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox21.TabIndex = 19
        Me.PictureBox21.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox21, "PC Keyboard Diagnostics")
        '
        'PictureBox22
        '
        Me.PictureBox22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox22.Location = New System.Drawing.Point(670, 130)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox22.TabIndex = 20
        Me.PictureBox22.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox22, "PC IDE Diagnostics")
        '
        'PictureBox31
        '
        Me.PictureBox31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox31.Location = New System.Drawing.Point(40, 182)
        Me.PictureBox31.Name = "PictureBox31"
        Me.PictureBox31.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox31.TabIndex = 21
        Me.PictureBox31.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox31, "PC System Memory Diagnostics")
        '
        'PictureBox24
        '
        Me.PictureBox24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox24.Location = New System.Drawing.Point(130, 182)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox24.TabIndex = 22
        Me.PictureBox24.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox24, "PC Motherboard Diagnostics")
        '
        'PictureBox25
        '
        Me.PictureBox25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox25.Location = New System.Drawing.Point(220, 182)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox25.TabIndex = 23
        Me.PictureBox25.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox25, "PC Desktop Monitor Diagnostics")
        '
        'PictureBox26
        '
        Me.PictureBox26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox26.Location = New System.Drawing.Point(310, 182)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox26.TabIndex = 24
        Me.PictureBox26.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox26, "PC Parallel Diagnostics")
        '
        'PictureBox27
        '
        Me.PictureBox27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox27.Location = New System.Drawing.Point(400, 182)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox27.TabIndex = 25
        Me.PictureBox27.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox27, "PC P.C.I Diagnostics")
        '
        'PictureBox28
        '
        Me.PictureBox28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox28.Location = New System.Drawing.Point(490, 182)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox28.TabIndex = 26
        Me.PictureBox28.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox28, "PC PCMCIA Diagnostics")
        '
        'PictureBox29
        '
        Me.PictureBox29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox29.Location = New System.Drawing.Point(580, 182)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox29.TabIndex = 27
        Me.PictureBox29.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox29, "PC Pointing Diagnostics")
        '
        'PictureBox43
        '
        Me.PictureBox43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox43.Location = New System.Drawing.Point(670, 182)
        Me.PictureBox43.Name = "PictureBox43"
        Me.PictureBox43.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox43.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox43.TabIndex = 28
        Me.PictureBox43.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox43, "PC Refrigeration Diagnostics")
        '
        'PictureBox37
        '
        Me.PictureBox37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox37.Location = New System.Drawing.Point(40, 234)
        Me.PictureBox37.Name = "PictureBox37"
        Me.PictureBox37.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox37.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox37.TabIndex = 29
        Me.PictureBox37.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox37, "PC Wireless Diagnostics")
        '
        'PictureBox32
        '
        Me.PictureBox32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox32.Location = New System.Drawing.Point(130, 234)
        Me.PictureBox32.Name = "PictureBox32"
        Me.PictureBox32.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox32.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox32.TabIndex = 30
        Me.PictureBox32.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox32, "PC Serial Diagnostics")
        '
        'PictureBox33
        '
        Me.PictureBox33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox33.Location = New System.Drawing.Point(220, 234)
        Me.PictureBox33.Name = "PictureBox33"
        Me.PictureBox33.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox33.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox33.TabIndex = 31
        Me.PictureBox33.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox33, "PC Sound Diagnostics")
        '
        'PictureBox36
        '
        Me.PictureBox36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox36.Location = New System.Drawing.Point(310, 234)
        Me.PictureBox36.Name = "PictureBox36"
        Me.PictureBox36.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox36.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox36.TabIndex = 32
        Me.PictureBox36.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox36, "PC Video Diagnostics")
        '
        'PictureBox34
        '
        Me.PictureBox34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox34.Location = New System.Drawing.Point(400, 234)
        Me.PictureBox34.Name = "PictureBox34"
        Me.PictureBox34.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox34.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox34.TabIndex = 33
        Me.PictureBox34.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox34, "PC Temperature Diagnostics")
        '
        'PictureBox35
        '
        Me.PictureBox35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox35.Location = New System.Drawing.Point(490, 234)
        Me.PictureBox35.Name = "PictureBox35"
        Me.PictureBox35.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox35.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox35.TabIndex = 34
        Me.PictureBox35.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox35, "PC USB Diagnostics")
        '
        'PictureBox23
        '
        Me.PictureBox23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox23.Location = New System.Drawing.Point(580, 234)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox23.TabIndex = 35
        Me.PictureBox23.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox23, "PC InfraRed Diagnostics")
        '
        'PictureBox8
        '
        Me.PictureBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox8.Location = New System.Drawing.Point(670, 234)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 36
        Me.PictureBox8.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox8, "PC Battery Diagnostics")
        '
        'PictureBox9
        '
        Me.PictureBox9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox9.Location = New System.Drawing.Point(40, 286)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox9.TabIndex = 37
        Me.PictureBox9.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox9, "PC BIOS Diagnostics")
        '
        'PictureBox15
        '
        Me.PictureBox15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox15.Location = New System.Drawing.Point(130, 286)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox15.TabIndex = 38
        Me.PictureBox15.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox15, "PC CPU Diagnostics")
        '
        'PictureBox30
        '
        Me.PictureBox30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox30.Location = New System.Drawing.Point(220, 286)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox30.TabIndex = 39
        Me.PictureBox30.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox30, "PC Power Supply Diagnostics")
        '
        'PictureBox41
        '
        Me.PictureBox41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox41.Location = New System.Drawing.Point(310, 286)
        Me.PictureBox41.Name = "PictureBox41"
        Me.PictureBox41.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox41.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox41.TabIndex = 40
        Me.PictureBox41.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox41, "PC Cache Memory Diagnostics")
        '
        'PictureBox42
        '
        Me.PictureBox42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox42.Location = New System.Drawing.Point(400, 286)
        Me.PictureBox42.Name = "PictureBox42"
        Me.PictureBox42.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox42.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox42.TabIndex = 41
        Me.PictureBox42.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox42, "PC DMA Channel Diagnostics")
        '
        'PictureBox44
        '
        Me.PictureBox44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox44.Location = New System.Drawing.Point(490, 286)
        Me.PictureBox44.Name = "PictureBox44"
        Me.PictureBox44.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox44.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox44.TabIndex = 42
        Me.PictureBox44.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox44, "PC SCSI Diagnostics")
        '
        'PictureBox45
        '
        Me.PictureBox45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox45.Location = New System.Drawing.Point(580, 286)
        Me.PictureBox45.Name = "PictureBox45"
        Me.PictureBox45.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox45.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox45.TabIndex = 43
        Me.PictureBox45.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox45, "PC SMBIOS Memory Diagnostics")
        '
        'PictureBox40
        '
        Me.PictureBox40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox40.Location = New System.Drawing.Point(670, 286)
        Me.PictureBox40.Name = "PictureBox40"
        Me.PictureBox40.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox40.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox40.TabIndex = 44
        Me.PictureBox40.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox40, "PC Voltage Probe Diagnostics")
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox6.Location = New System.Drawing.Point(20, 344)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 45
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Visible = False
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(48, 348)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 16)
        Me.Label12.TabIndex = 46
        Me.Label12.Text = "Warnings:"
        Me.Label12.Visible = False
        '
        'lbl_warn
        '
        Me.lbl_warn.Location = New System.Drawing.Point(120, 348)
        Me.lbl_warn.Name = "lbl_warn"
        Me.lbl_warn.Size = New System.Drawing.Size(40, 16)
        Me.lbl_warn.TabIndex = 47
        Me.lbl_warn.Text = "0"
        Me.lbl_warn.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox4.Location = New System.Drawing.Point(170, 344)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 48
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Visible = False
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(198, 348)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 16)
        Me.Label13.TabIndex = 49
        Me.Label13.Text = "Failures:"
        Me.Label13.Visible = False
        '
        'lbl_down
        '
        Me.lbl_down.Location = New System.Drawing.Point(270, 348)
        Me.lbl_down.Name = "lbl_down"
        Me.lbl_down.Size = New System.Drawing.Size(40, 16)
        Me.lbl_down.TabIndex = 50
        Me.lbl_down.Text = "0"
        Me.lbl_down.Visible = False
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(20, 372)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(560, 18)
        Me.Label21.TabIndex = 51
        Me.Label21.Text = ""
        Me.Label21.Visible = False
        '
        'lblgr
        '
        Me.lblgr.Location = New System.Drawing.Point(320, 348)
        Me.lblgr.Name = "lblgr"
        Me.lblgr.Size = New System.Drawing.Size(300, 16)
        Me.lblgr.TabIndex = 52
        Me.lblgr.Text = "Click View errors to step through them."
        Me.lblgr.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(630, 344)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(130, 28)
        Me.Button4.TabIndex = 53
        Me.Button4.Text = "View errors"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel23)
        Me.Panel3.Controls.Add(Me.Picbocerr)
        Me.Panel3.Controls.Add(Me.PictureBox3)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.Label30)
        Me.Panel3.Controls.Add(Me.PicBack)
        Me.Panel3.Controls.Add(Me.lblwp)
        Me.Panel3.Controls.Add(Me.picforw)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(103, 514)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(781, 194)
        Me.Panel3.TabIndex = 16
        Me.Panel3.Visible = False
        '
        'Panel23
        '
        Me.Panel23.Controls.Add(Me.Label31)
        Me.Panel23.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel23.Location = New System.Drawing.Point(0, 0)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(779, 28)
        Me.Panel23.TabIndex = 0
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(8, 6)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(400, 16)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Warnings and failures"
        '
        'Picbocerr
        '
        Me.Picbocerr.Location = New System.Drawing.Point(20, 40)
        Me.Picbocerr.Name = "Picbocerr"
        Me.Picbocerr.Size = New System.Drawing.Size(64, 64)
        Me.Picbocerr.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picbocerr.TabIndex = 1
        Me.Picbocerr.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(100, 40)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(150, 44)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(600, 18)
        Me.Label32.TabIndex = 3
        Me.Label32.Text = ""
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(150, 72)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(70, 16)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "Message:"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(220, 72)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(540, 60)
        Me.Label30.TabIndex = 5
        Me.Label30.Text = ""
        '
        'PicBack
        '
        Me.PicBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBack.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PicBack.Location = New System.Drawing.Point(20, 140)
        Me.PicBack.Name = "PicBack"
        Me.PicBack.Size = New System.Drawing.Size(40, 40)
        Me.PicBack.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBack.TabIndex = 6
        Me.PicBack.TabStop = False
        '
        'lblwp
        '
        Me.lblwp.Location = New System.Drawing.Point(66, 152)
        Me.lblwp.Name = "lblwp"
        Me.lblwp.Size = New System.Drawing.Size(40, 16)
        Me.lblwp.TabIndex = 7
        Me.lblwp.Text = "0"
        Me.lblwp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picforw
        '
        Me.picforw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picforw.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picforw.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.picforw.Location = New System.Drawing.Point(110, 140)
        Me.picforw.Name = "picforw"
        Me.picforw.Size = New System.Drawing.Size(40, 40)
        Me.picforw.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picforw.TabIndex = 8
        Me.picforw.TabStop = False
        '
        'panelcustom
        '
        Me.panelcustom.Controls.Add(Me.CheckBox1)
        Me.panelcustom.Controls.Add(Me.CheckBox2)
        Me.panelcustom.Controls.Add(Me.CheckBox3)
        Me.panelcustom.Controls.Add(Me.CheckBox4)
        Me.panelcustom.Controls.Add(Me.CheckBox5)
        Me.panelcustom.Controls.Add(Me.CheckBox6)
        Me.panelcustom.Controls.Add(Me.CheckBox7)
        Me.panelcustom.Controls.Add(Me.CheckBox8)
        Me.panelcustom.Controls.Add(Me.CheckBox9)
        Me.panelcustom.Controls.Add(Me.CheckBox10)
        Me.panelcustom.Controls.Add(Me.CheckBox11)
        Me.panelcustom.Controls.Add(Me.CheckBox12)
        Me.panelcustom.Controls.Add(Me.CheckBox13)
        Me.panelcustom.Controls.Add(Me.CheckBox14)
        Me.panelcustom.Controls.Add(Me.CheckBox15)
        Me.panelcustom.Controls.Add(Me.CheckBox16)
        Me.panelcustom.Controls.Add(Me.CheckBox17)
        Me.panelcustom.Controls.Add(Me.CheckBox18)
        Me.panelcustom.Controls.Add(Me.CheckBox19)
        Me.panelcustom.Controls.Add(Me.CheckBox20)
        Me.panelcustom.Controls.Add(Me.CheckBox21)
        Me.panelcustom.Controls.Add(Me.CheckBox22)
        Me.panelcustom.Controls.Add(Me.CheckBox23)
        Me.panelcustom.Controls.Add(Me.CheckBox24)
        Me.panelcustom.Controls.Add(Me.CheckBox25)
        Me.panelcustom.Controls.Add(Me.CheckBox26)
        Me.panelcustom.Controls.Add(Me.CheckBox27)
        Me.panelcustom.Controls.Add(Me.CheckBox28)
        Me.panelcustom.Controls.Add(Me.CheckBox29)
        Me.panelcustom.Controls.Add(Me.CheckBox30)
        Me.panelcustom.Controls.Add(Me.CheckBox31)
        Me.panelcustom.Controls.Add(Me.CheckBox32)
        Me.panelcustom.Controls.Add(Me.Label40)
        Me.panelcustom.Controls.Add(Me.PictureBox1)
        Me.panelcustom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelcustom.Location = New System.Drawing.Point(181, 134)
        Me.panelcustom.Name = "panelcustom"
        Me.panelcustom.Size = New System.Drawing.Size(660, 416)
        Me.panelcustom.TabIndex = 17
        Me.panelcustom.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(20, 16)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Battery"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(20, 60)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.Text = "BIOS"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(20, 104)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "Cache Memory"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(20, 148)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.Text = "CPU"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(20, 192)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.Text = "DMA Channel"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(20, 236)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox6.TabIndex = 5
        Me.CheckBox6.Text = "Fixed Drive"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.Location = New System.Drawing.Point(20, 280)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox7.TabIndex = 6
        Me.CheckBox7.Text = "DVD"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.Location = New System.Drawing.Point(20, 324)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox8.TabIndex = 7
        Me.CheckBox8.Text = "Ethernet"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.Location = New System.Drawing.Point(180, 16)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox9.TabIndex = 8
        Me.CheckBox9.Text = "Fan"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.Location = New System.Drawing.Point(180, 60)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox10.TabIndex = 9
        Me.CheckBox10.Text = "FireWire"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.Location = New System.Drawing.Point(180, 104)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox11.TabIndex = 10
        Me.CheckBox11.Text = "Heat Pipe"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.Location = New System.Drawing.Point(180, 148)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox12.TabIndex = 11
        Me.CheckBox12.Text = "Keyboard"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.Location = New System.Drawing.Point(180, 192)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox13.TabIndex = 12
        Me.CheckBox13.Text = "IDE"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.Location = New System.Drawing.Point(180, 236)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox14.TabIndex = 13
        Me.CheckBox14.Text = "InfraRed"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.Location = New System.Drawing.Point(180, 280)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox15.TabIndex = 14
        Me.CheckBox15.Text = "Motherboard"
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox16
        '
        Me.CheckBox16.Location = New System.Drawing.Point(180, 324)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox16.TabIndex = 15
        Me.CheckBox16.Text = "Desktop Monitor"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox17
        '
        Me.CheckBox17.Location = New System.Drawing.Point(340, 16)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox17.TabIndex = 16
        Me.CheckBox17.Text = "Parallel"
        Me.CheckBox17.UseVisualStyleBackColor = True
        '
        'CheckBox18
        '
        Me.CheckBox18.Location = New System.Drawing.Point(340, 60)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox18.TabIndex = 17
        Me.CheckBox18.Text = "P.C.I"
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'CheckBox19
        '
        Me.CheckBox19.Location = New System.Drawing.Point(340, 104)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox19.TabIndex = 18
        Me.CheckBox19.Text = "PCMCIA"
        Me.CheckBox19.UseVisualStyleBackColor = True
        '
        'CheckBox20
        '
        Me.CheckBox20.Location = New System.Drawing.Point(340, 148)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox20.TabIndex = 19
        Me.CheckBox20.Text = "Pointing"
        Me.CheckBox20.UseVisualStyleBackColor = True
        '
        'CheckBox21
        '
        Me.CheckBox21.Location = New System.Drawing.Point(340, 192)
        Me.CheckBox21.Name = "CheckBox21"
        Me.CheckBox21.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox21.TabIndex = 20
        Me.CheckBox21.Text = "Power Supply"
        Me.CheckBox21.UseVisualStyleBackColor = True
        '
        'CheckBox22
        '
        Me.CheckBox22.Location = New System.Drawing.Point(340, 236)
        Me.CheckBox22.Name = "CheckBox22"
        Me.CheckBox22.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox22.TabIndex = 21
        Me.CheckBox22.Text = "Refrigeration"
        Me.CheckBox22.UseVisualStyleBackColor = True
        '
        'CheckBox23
        '
        Me.CheckBox23.Location = New System.Drawing.Point(340, 280)
        Me.CheckBox23.Name = "CheckBox23"
        Me.CheckBox23.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox23.TabIndex = 22
        Me.CheckBox23.Text = "SCSI"
        Me.CheckBox23.UseVisualStyleBackColor = True
        '
        'CheckBox24
        '
        Me.CheckBox24.Location = New System.Drawing.Point(340, 324)
        Me.CheckBox24.Name = "CheckBox24"
        Me.CheckBox24.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox24.TabIndex = 23
        Me.CheckBox24.Text = "Serial"
        Me.CheckBox24.UseVisualStyleBackColor = True
        '
        'CheckBox25
        '
        Me.CheckBox25.Location = New System.Drawing.Point(500, 16)
        Me.CheckBox25.Name = "CheckBox25"
        Me.CheckBox25.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox25.TabIndex = 24
        Me.CheckBox25.Text = "SMBIOS Memory"
        Me.CheckBox25.UseVisualStyleBackColor = True
        '
        'CheckBox26
        '
        Me.CheckBox26.Location = New System.Drawing.Point(500, 60)
        Me.CheckBox26.Name = "CheckBox26"
        Me.CheckBox26.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox26.TabIndex = 25
        Me.CheckBox26.Text = "Sound"
        Me.CheckBox26.UseVisualStyleBackColor = True
        '
        'CheckBox27
        '
        Me.CheckBox27.Location = New System.Drawing.Point(500, 104)
        Me.CheckBox27.Name = "CheckBox27"
        Me.CheckBox27.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox27.TabIndex = 26
        Me.CheckBox27.Text = "System Memory"
        Me.CheckBox27.UseVisualStyleBackColor = True
        '
        'CheckBox28
        '
        Me.CheckBox28.Location = New System.Drawing.Point(500, 148)
        Me.CheckBox28.Name = "CheckBox28"
        Me.CheckBox28.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox28.TabIndex = 27
        Me.CheckBox28.Text = "Temperature"
        Me.CheckBox28.UseVisualStyleBackColor = True
        '
        'CheckBox29
        '
        Me.CheckBox29.Location = New System.Drawing.Point(500, 192)
        Me.CheckBox29.Name = "CheckBox29"
        Me.CheckBox29.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox29.TabIndex = 28
        Me.CheckBox29.Text = "USB"
        Me.CheckBox29.UseVisualStyleBackColor = True
        '
        'CheckBox30
        '
        Me.CheckBox30.Location = New System.Drawing.Point(500, 236)
        Me.CheckBox30.Name = "CheckBox30"
        Me.CheckBox30.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox30.TabIndex = 29
        Me.CheckBox30.Text = "Video"
        Me.CheckBox30.UseVisualStyleBackColor = True
        '
        'CheckBox31
        '
        Me.CheckBox31.Location = New System.Drawing.Point(500, 280)
        Me.CheckBox31.Name = "CheckBox31"
        Me.CheckBox31.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox31.TabIndex = 30
        Me.CheckBox31.Text = "Voltage Probe"
        Me.CheckBox31.UseVisualStyleBackColor = True
        '
        'CheckBox32
        '
        Me.CheckBox32.Location = New System.Drawing.Point(500, 324)
        Me.CheckBox32.Name = "CheckBox32"
        Me.CheckBox32.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox32.TabIndex = 31
        Me.CheckBox32.Text = "Wireless"
        Me.CheckBox32.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(20, 376)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(500, 18)
        Me.Label40.TabIndex = 32
        Me.Label40.Text = "Tick the components that the custom scan checks."
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox1.Location = New System.Drawing.Point(610, 370)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 33
        Me.PictureBox1.TabStop = False
        '
        'lblcs
        '
        Me.lblcs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcs.Location = New System.Drawing.Point(411, 73)
        Me.lblcs.Name = "lblcs"
        Me.lblcs.Size = New System.Drawing.Size(300, 22)
        Me.lblcs.TabIndex = 18
        Me.lblcs.Text = "Custom Scan Settings"
        Me.lblcs.Visible = False
        '
        'TreeView1
        '
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageListtv
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Location = New System.Drawing.Point(43, 43)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(247, 515)
        Me.TreeView1.TabIndex = 19
        Me.TreeView1.Visible = False
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.lblcom)
        Me.Panel11.Controls.Add(Me.Label1)
        Me.Panel11.Controls.Add(Me.label1132)
        Me.Panel11.Controls.Add(Me.Button10)
        Me.Panel11.Controls.Add(Me.Button3)
        Me.Panel11.Controls.Add(Me.ImageButton0)
        Me.Panel11.Controls.Add(Me.lblbut0)
        Me.Panel11.Controls.Add(Me.ImageButton1)
        Me.Panel11.Controls.Add(Me.lblbut1)
        Me.Panel11.Controls.Add(Me.ImageButton2)
        Me.Panel11.Controls.Add(Me.lblbut2)
        Me.Panel11.Controls.Add(Me.ImageButton3)
        Me.Panel11.Controls.Add(Me.lblbut3)
        Me.Panel11.Controls.Add(Me.ImageButton4)
        Me.Panel11.Controls.Add(Me.lblbut4)
        Me.Panel11.Controls.Add(Me.ImageButton5)
        Me.Panel11.Controls.Add(Me.lblbut5)
        Me.Panel11.Controls.Add(Me.ImageButton6)
        Me.Panel11.Controls.Add(Me.lblbut6)
        Me.Panel11.Controls.Add(Me.ImageButton7)
        Me.Panel11.Controls.Add(Me.lblbut7)
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Location = New System.Drawing.Point(297, 43)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(565, 442)
        Me.Panel11.TabIndex = 20
        Me.Panel11.Visible = False
        '
        'lblcom
        '
        Me.lblcom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcom.Location = New System.Drawing.Point(10, 8)
        Me.lblcom.Name = "lblcom"
        Me.lblcom.Size = New System.Drawing.Size(400, 18)
        Me.lblcom.TabIndex = 0
        Me.lblcom.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = ""
        '
        'label1132
        '
        Me.label1132.Location = New System.Drawing.Point(10, 52)
        Me.label1132.Name = "label1132"
        Me.label1132.Size = New System.Drawing.Size(100, 16)
        Me.label1132.TabIndex = 2
        Me.label1132.Text = ""
        Me.label1132.Visible = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(420, 8)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(130, 26)
        Me.Button10.TabIndex = 3
        Me.Button10.Text = "Legend"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(420, 38)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(130, 26)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Help"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ImageButton0
        '
        Me.ImageButton0.Location = New System.Drawing.Point(14, 300)
        Me.ImageButton0.Name = "ImageButton0"
        Me.ImageButton0.Size = New System.Drawing.Size(48, 48)
        Me.ImageButton0.TabIndex = 5
        Me.ImageButton0.Text = ""
        Me.ImageButton0.UseVisualStyleBackColor = True
        Me.ImageButton0.Visible = False
        '
        'lblbut0
        '
        Me.lblbut0.Location = New System.Drawing.Point(66, 316)
        Me.lblbut0.Name = "lblbut0"
        Me.lblbut0.Size = New System.Drawing.Size(82, 16)
        Me.lblbut0.TabIndex = 6
        Me.lblbut0.Text = "Channel 0"
        '
        'ImageButton1
        '
        Me.ImageButton1.Location = New System.Drawing.Point(152, 300)
        Me.ImageButton1.Name = "ImageButton1"
        Me.ImageButton1.Size = New System.Drawing.Size(48, 48)
        Me.ImageButton1.TabIndex = 7
        Me.ImageButton1.Text = ""
        Me.ImageButton1.UseVisualStyleBackColor = True
        Me.ImageButton1.Visible = False
        '
        'lblbut1
        '
        Me.lblbut1.Location = New System.Drawing.Point(204, 316)
        Me.lblbut1.Name = "lblbut1"
        Me.lblbut1.Size = New System.Drawing.Size(82, 16)
        Me.lblbut1.TabIndex = 8
        Me.lblbut1.Text = "Channel 1"
        '
        'ImageButton2
        '
        Me.ImageButton2.Location = New System.Drawing.Point(290, 300)
        Me.ImageButton2.Name = "ImageButton2"
        Me.ImageButton2.Size = New System.Drawing.Size(48, 48)
        Me.ImageButton2.TabIndex = 9
        Me.ImageButton2.Text = ""
        Me.ImageButton2.UseVisualStyleBackColor = True
        Me.ImageButton2.Visible = False
        '
        'lblbut2
        '
        Me.lblbut2.Location = New System.Drawing.Point(342, 316)
        Me.lblbut2.Name = "lblbut2"
        Me.lblbut2.Size = New System.Drawing.Size(82, 16)
        Me.lblbut2.TabIndex = 10
        Me.lblbut2.Text = "Channel 2"
        '
        'ImageButton3
        '
        Me.ImageButton3.Location = New System.Drawing.Point(428, 300)
        Me.ImageButton3.Name = "ImageButton3"
        Me.ImageButton3.Size = New System.Drawing.Size(48, 48)
        Me.ImageButton3.TabIndex = 11
        Me.ImageButton3.Text = ""
        Me.ImageButton3.UseVisualStyleBackColor = True
        Me.ImageButton3.Visible = False
        '
        'lblbut3
        '
        Me.lblbut3.Location = New System.Drawing.Point(480, 316)
        Me.lblbut3.Name = "lblbut3"
        Me.lblbut3.Size = New System.Drawing.Size(82, 16)
        Me.lblbut3.TabIndex = 12
        Me.lblbut3.Text = "Channel 3"
        '
        'ImageButton4
        '
        Me.ImageButton4.Location = New System.Drawing.Point(14, 366)
        Me.ImageButton4.Name = "ImageButton4"
        Me.ImageButton4.Size = New System.Drawing.Size(48, 48)
        Me.ImageButton4.TabIndex = 13
        Me.ImageButton4.Text = ""
        Me.ImageButton4.UseVisualStyleBackColor = True
        Me.ImageButton4.Visible = False
        '
        'lblbut4
        '
        Me.lblbut4.Location = New System.Drawing.Point(66, 382)
        Me.lblbut4.Name = "lblbut4"
        Me.lblbut4.Size = New System.Drawing.Size(82, 16)
        Me.lblbut4.TabIndex = 14
        Me.lblbut4.Text = "Channel 4"
        '
        'ImageButton5
        '
        Me.ImageButton5.Location = New System.Drawing.Point(152, 366)
        Me.ImageButton5.Name = "ImageButton5"
        Me.ImageButton5.Size = New System.Drawing.Size(48, 48)
        Me.ImageButton5.TabIndex = 15
        Me.ImageButton5.Text = ""
        Me.ImageButton5.UseVisualStyleBackColor = True
        Me.ImageButton5.Visible = False
        '
        'lblbut5
        '
        Me.lblbut5.Location = New System.Drawing.Point(204, 382)
        Me.lblbut5.Name = "lblbut5"
        Me.lblbut5.Size = New System.Drawing.Size(82, 16)
        Me.lblbut5.TabIndex = 16
        Me.lblbut5.Text = "Channel 5"
        '
        'ImageButton6
        '
        Me.ImageButton6.Location = New System.Drawing.Point(290, 366)
        Me.ImageButton6.Name = "ImageButton6"
        Me.ImageButton6.Size = New System.Drawing.Size(48, 48)
        Me.ImageButton6.TabIndex = 17
        Me.ImageButton6.Text = ""
        Me.ImageButton6.UseVisualStyleBackColor = True
        Me.ImageButton6.Visible = False
        '
        'lblbut6
        '
        Me.lblbut6.Location = New System.Drawing.Point(342, 382)
        Me.lblbut6.Name = "lblbut6"
        Me.lblbut6.Size = New System.Drawing.Size(82, 16)
        Me.lblbut6.TabIndex = 18
        Me.lblbut6.Text = "Channel 6"
        '
        'ImageButton7
        '
        Me.ImageButton7.Location = New System.Drawing.Point(428, 366)
        Me.ImageButton7.Name = "ImageButton7"
        Me.ImageButton7.Size = New System.Drawing.Size(48, 48)
        Me.ImageButton7.TabIndex = 19
        Me.ImageButton7.Text = ""
        Me.ImageButton7.UseVisualStyleBackColor = True
        Me.ImageButton7.Visible = False
        '
        'lblbut7
        '
        Me.lblbut7.Location = New System.Drawing.Point(480, 382)
        Me.lblbut7.Name = "lblbut7"
        Me.lblbut7.Size = New System.Drawing.Size(82, 16)
        Me.lblbut7.TabIndex = 20
        Me.lblbut7.Text = "Channel 7"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1135)
        Me.Panel2.Controls.Add(Me.Label1136)
        Me.Panel2.Controls.Add(Me.Label1138)
        Me.Panel2.Controls.Add(Me.lblbg)
        Me.Panel2.Controls.Add(Me.imga3)
        Me.Panel2.Controls.Add(Me.Label1140)
        Me.Panel2.Controls.Add(Me.label1149)
        Me.Panel2.Controls.Add(Me.imga4)
        Me.Panel2.Controls.Add(Me.Label1141)
        Me.Panel2.Controls.Add(Me.label1148)
        Me.Panel2.Controls.Add(Me.Label1151)
        Me.Panel2.Controls.Add(Me.Label1142)
        Me.Panel2.Controls.Add(Me.label1150)
        Me.Panel2.Controls.Add(Me.Label1143)
        Me.Panel2.Controls.Add(Me.imga1)
        Me.Panel2.Controls.Add(Me.Label1144)
        Me.Panel2.Controls.Add(Me.Label1152)
        Me.Panel2.Controls.Add(Me.Imga2)
        Me.Panel2.Controls.Add(Me.Label1145)
        Me.Panel2.Controls.Add(Me.label1146)
        Me.Panel2.Controls.Add(Me.Label57)
        Me.Panel2.Controls.Add(Me.Label58)
        Me.Panel2.Controls.Add(Me.TextBox2)
        Me.Panel2.Controls.Add(Me.lblgreen)
        Me.Panel2.Controls.Add(Me.lblred)
        Me.Panel2.Controls.Add(Me.lblyellow)
        Me.Panel2.Controls.Add(Me.Panel28)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(297, 485)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(565, 275)
        Me.Panel2.TabIndex = 21
        Me.Panel2.Visible = False
        '
        'Label1135
        '
        Me.Label1135.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1135.Location = New System.Drawing.Point(8, 4)
        Me.Label1135.Name = "Label1135"
        Me.Label1135.Size = New System.Drawing.Size(150, 16)
        Me.Label1135.TabIndex = 0
        Me.Label1135.Text = "Diagnostic Summary"
        '
        'Label1136
        '
        Me.Label1136.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1136.Location = New System.Drawing.Point(160, 4)
        Me.Label1136.Name = "Label1136"
        Me.Label1136.Size = New System.Drawing.Size(170, 16)
        Me.Label1136.TabIndex = 1
        Me.Label1136.Text = "Channel Properties"
        '
        'Label1138
        '
        Me.Label1138.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1138.Location = New System.Drawing.Point(340, 4)
        Me.Label1138.Name = "Label1138"
        Me.Label1138.Size = New System.Drawing.Size(215, 16)
        Me.Label1138.TabIndex = 2
        Me.Label1138.Text = "Local Computer"
        '
        'lblbg
        '
        Me.lblbg.Location = New System.Drawing.Point(8, 28)
        Me.lblbg.Name = "lblbg"
        Me.lblbg.Size = New System.Drawing.Size(125, 190)
        Me.lblbg.TabIndex = 3
        Me.lblbg.Text = "Availability:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Config Manager Error:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Error Description:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Last Error Code:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Status Info:"
        '
        'imga3
        '
        Me.imga3.Location = New System.Drawing.Point(135, 28)
        Me.imga3.Name = "imga3"
        Me.imga3.Size = New System.Drawing.Size(16, 16)
        Me.imga3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imga3.TabIndex = 4
        Me.imga3.TabStop = False
        Me.imga3.Visible = False
        '
        'Label1140
        '
        Me.Label1140.Location = New System.Drawing.Point(155, 28)
        Me.Label1140.Name = "Label1140"
        Me.Label1140.Size = New System.Drawing.Size(180, 16)
        Me.Label1140.TabIndex = 5
        Me.Label1140.Text = ""
        '
        'label1149
        '
        Me.label1149.ForeColor = System.Drawing.Color.Gray
        Me.label1149.Location = New System.Drawing.Point(155, 28)
        Me.label1149.Name = "label1149"
        Me.label1149.Size = New System.Drawing.Size(180, 16)
        Me.label1149.TabIndex = 6
        Me.label1149.Text = "No availability reported"
        Me.label1149.Visible = False
        '
        'imga4
        '
        Me.imga4.Location = New System.Drawing.Point(135, 58)
        Me.imga4.Name = "imga4"
        Me.imga4.Size = New System.Drawing.Size(16, 16)
        Me.imga4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imga4.TabIndex = 7
        Me.imga4.TabStop = False
        Me.imga4.Visible = False
        '
        'Label1141
        '
        Me.Label1141.Location = New System.Drawing.Point(155, 58)
        Me.Label1141.Name = "Label1141"
        Me.Label1141.Size = New System.Drawing.Size(180, 16)
        Me.Label1141.TabIndex = 8
        Me.Label1141.Text = ""
        '
        'label1148
        '
        Me.label1148.ForeColor = System.Drawing.Color.Gray
        Me.label1148.Location = New System.Drawing.Point(155, 58)
        Me.label1148.Name = "label1148"
        Me.label1148.Size = New System.Drawing.Size(180, 16)
        Me.label1148.TabIndex = 9
        Me.label1148.Text = "No error code reported"
        Me.label1148.Visible = False
        '
        'Label1151
        '
        Me.Label1151.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1151.ForeColor = System.Drawing.Color.Red
        Me.Label1151.Location = New System.Drawing.Point(135, 88)
        Me.Label1151.Name = "Label1151"
        Me.Label1151.Size = New System.Drawing.Size(18, 16)
        Me.Label1151.TabIndex = 10
        Me.Label1151.Text = "!"
        Me.Label1151.Visible = False
        '
        'Label1142
        '
        Me.Label1142.Location = New System.Drawing.Point(155, 88)
        Me.Label1142.Name = "Label1142"
        Me.Label1142.Size = New System.Drawing.Size(180, 16)
        Me.Label1142.TabIndex = 11
        Me.Label1142.Text = ""
        '
        'label1150
        '
        Me.label1150.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1150.ForeColor = System.Drawing.Color.Red
        Me.label1150.Location = New System.Drawing.Point(135, 118)
        Me.label1150.Name = "label1150"
        Me.label1150.Size = New System.Drawing.Size(18, 16)
        Me.label1150.TabIndex = 12
        Me.label1150.Text = "!"
        Me.label1150.Visible = False
        '
        'Label1143
        '
        Me.Label1143.Location = New System.Drawing.Point(155, 118)
        Me.Label1143.Name = "Label1143"
        Me.Label1143.Size = New System.Drawing.Size(180, 16)
        Me.Label1143.TabIndex = 13
        Me.Label1143.Text = ""
        '
        'imga1
        '
        Me.imga1.Location = New System.Drawing.Point(135, 148)
        Me.imga1.Name = "imga1"
        Me.imga1.Size = New System.Drawing.Size(16, 16)
        Me.imga1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imga1.TabIndex = 14
        Me.imga1.TabStop = False
        Me.imga1.Visible = False
        '
        'Label1144
        '
        Me.Label1144.Location = New System.Drawing.Point(155, 148)
        Me.Label1144.Name = "Label1144"
        Me.Label1144.Size = New System.Drawing.Size(180, 16)
        Me.Label1144.TabIndex = 15
        Me.Label1144.Text = ""
        '
        'Label1152
        '
        Me.Label1152.ForeColor = System.Drawing.Color.Gray
        Me.Label1152.Location = New System.Drawing.Point(155, 148)
        Me.Label1152.Name = "Label1152"
        Me.Label1152.Size = New System.Drawing.Size(180, 16)
        Me.Label1152.TabIndex = 16
        Me.Label1152.Text = "No status reported"
        Me.Label1152.Visible = False
        '
        'Imga2
        '
        Me.Imga2.Location = New System.Drawing.Point(135, 178)
        Me.Imga2.Name = "Imga2"
        Me.Imga2.Size = New System.Drawing.Size(16, 16)
        Me.Imga2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Imga2.TabIndex = 17
        Me.Imga2.TabStop = False
        Me.Imga2.Visible = False
        '
        'Label1145
        '
        Me.Label1145.Location = New System.Drawing.Point(155, 178)
        Me.Label1145.Name = "Label1145"
        Me.Label1145.Size = New System.Drawing.Size(180, 16)
        Me.Label1145.TabIndex = 18
        Me.Label1145.Text = ""
        '
        'label1146
        '
        Me.label1146.ForeColor = System.Drawing.Color.Gray
        Me.label1146.Location = New System.Drawing.Point(155, 178)
        Me.label1146.Name = "label1146"
        Me.label1146.Size = New System.Drawing.Size(180, 16)
        Me.label1146.TabIndex = 19
        Me.label1146.Text = "No status info reported"
        Me.label1146.Visible = False
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(8, 208)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(125, 16)
        Me.Label57.TabIndex = 20
        Me.Label57.Text = "Name:"
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(155, 208)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(180, 16)
        Me.Label58.TabIndex = 21
        Me.Label58.Text = ""
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(340, 28)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox2.Size = New System.Drawing.Size(215, 226)
        Me.TextBox2.TabIndex = 22
        Me.TextBox2.Text = ""
        '
        'lblgreen
        '
        Me.lblgreen.BackColor = System.Drawing.Color.Green
        Me.lblgreen.Location = New System.Drawing.Point(520, 4)
        Me.lblgreen.Name = "lblgreen"
        Me.lblgreen.Size = New System.Drawing.Size(10, 10)
        Me.lblgreen.TabIndex = 23
        Me.lblgreen.Text = ""
        Me.lblgreen.Visible = False
        '
        'lblred
        '
        Me.lblred.BackColor = System.Drawing.Color.Red
        Me.lblred.Location = New System.Drawing.Point(532, 4)
        Me.lblred.Name = "lblred"
        Me.lblred.Size = New System.Drawing.Size(10, 10)
        Me.lblred.TabIndex = 24
        Me.lblred.Text = ""
        Me.lblred.Visible = False
        '
        'lblyellow
        '
        Me.lblyellow.BackColor = System.Drawing.Color.Gold
        Me.lblyellow.Location = New System.Drawing.Point(544, 4)
        Me.lblyellow.Name = "lblyellow"
        Me.lblyellow.Size = New System.Drawing.Size(10, 10)
        Me.lblyellow.TabIndex = 25
        Me.lblyellow.Text = ""
        Me.lblyellow.Visible = False
        '
        'Panel28
        '
        Me.Panel28.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel28.Location = New System.Drawing.Point(8, 232)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(325, 2)
        Me.Panel28.TabIndex = 26
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.Label41)
        Me.Panel21.Controls.Add(Me.Panel17)
        Me.Panel21.Controls.Add(Me.Label22)
        Me.Panel21.Controls.Add(Me.Panel18)
        Me.Panel21.Controls.Add(Me.Label23)
        Me.Panel21.Controls.Add(Me.Panel19)
        Me.Panel21.Controls.Add(Me.Label24)
        Me.Panel21.Controls.Add(Me.Panel20)
        Me.Panel21.Controls.Add(Me.Label25)
        Me.Panel21.Controls.Add(Me.lblnd)
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Location = New System.Drawing.Point(43, 560)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(247, 156)
        Me.Panel21.TabIndex = 22
        Me.Panel21.Visible = False
        '
        'Label41
        '
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(224, 2)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(18, 18)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "X"
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.Red
        Me.Panel17.Location = New System.Drawing.Point(12, 12)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(20, 20)
        Me.Panel17.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(40, 14)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(160, 16)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "Down"
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.Orange
        Me.Panel18.Location = New System.Drawing.Point(12, 42)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(20, 20)
        Me.Panel18.TabIndex = 3
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(40, 44)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(160, 16)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Warning"
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.Green
        Me.Panel19.Location = New System.Drawing.Point(12, 72)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(20, 20)
        Me.Panel19.TabIndex = 5
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(40, 74)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(160, 16)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "Up"
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.Gray
        Me.Panel20.Location = New System.Drawing.Point(12, 102)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(20, 20)
        Me.Panel20.TabIndex = 7
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(40, 104)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(160, 16)
        Me.Label25.TabIndex = 8
        Me.Label25.Text = "Not detected"
        '
        'lblnd
        '
        Me.lblnd.Location = New System.Drawing.Point(12, 130)
        Me.lblnd.Name = "lblnd"
        Me.lblnd.Size = New System.Drawing.Size(220, 16)
        Me.lblnd.TabIndex = 9
        Me.lblnd.Text = "Tree icons show each component's state."
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.Label42)
        Me.Panel22.Controls.Add(Me.Label26)
        Me.Panel22.Controls.Add(Me.Label27)
        Me.Panel22.Controls.Add(Me.Label28)
        Me.Panel22.Controls.Add(Me.lblpause)
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Location = New System.Drawing.Point(43, 560)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(247, 156)
        Me.Panel22.TabIndex = 23
        Me.Panel22.Visible = False
        '
        'Label42
        '
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(224, 2)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(18, 18)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "X"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(10, 12)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(210, 32)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Select a component in the tree to see its devices."
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(10, 52)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(210, 32)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "Click a channel to see the device's properties."
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(10, 92)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(210, 32)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "The summary can be copied from the text box."
        '
        'lblpause
        '
        Me.lblpause.Location = New System.Drawing.Point(10, 130)
        Me.lblpause.Name = "lblpause"
        Me.lblpause.Size = New System.Drawing.Size(210, 16)
        Me.lblpause.TabIndex = 4
        Me.lblpause.Text = ""
        '
        'panelsheet
        '
        Me.panelsheet.Controls.Add(Me.PictureBox48)
        Me.panelsheet.Controls.Add(Me.Label49)
        Me.panelsheet.Controls.Add(Me.Label46)
        Me.panelsheet.Controls.Add(Me.Label50)
        Me.panelsheet.Controls.Add(Me.Label51)
        Me.panelsheet.Controls.Add(Me.Label52)
        Me.panelsheet.Controls.Add(Me.picu1)
        Me.panelsheet.Controls.Add(Me.lbla1)
        Me.panelsheet.Controls.Add(Me.lblm1)
        Me.panelsheet.Controls.Add(Me.lbld1)
        Me.panelsheet.Controls.Add(Me.picu2)
        Me.panelsheet.Controls.Add(Me.lbla2)
        Me.panelsheet.Controls.Add(Me.lblm2)
        Me.panelsheet.Controls.Add(Me.lbld2)
        Me.panelsheet.Controls.Add(Me.picu3)
        Me.panelsheet.Controls.Add(Me.lbla3)
        Me.panelsheet.Controls.Add(Me.lblm3)
        Me.panelsheet.Controls.Add(Me.lbld3)
        Me.panelsheet.Controls.Add(Me.picu4)
        Me.panelsheet.Controls.Add(Me.lbla4)
        Me.panelsheet.Controls.Add(Me.lblm4)
        Me.panelsheet.Controls.Add(Me.lbld4)
        Me.panelsheet.Controls.Add(Me.picu5)
        Me.panelsheet.Controls.Add(Me.lbla5)
        Me.panelsheet.Controls.Add(Me.lblm5)
        Me.panelsheet.Controls.Add(Me.lbld5)
        Me.panelsheet.Controls.Add(Me.picu6)
        Me.panelsheet.Controls.Add(Me.lbla6)
        Me.panelsheet.Controls.Add(Me.lblm6)
        Me.panelsheet.Controls.Add(Me.lbld6)
        Me.panelsheet.Controls.Add(Me.picu7)
        Me.panelsheet.Controls.Add(Me.lbla7)
        Me.panelsheet.Controls.Add(Me.lblm7)
        Me.panelsheet.Controls.Add(Me.lbld7)
        Me.panelsheet.Controls.Add(Me.picu8)
        Me.panelsheet.Controls.Add(Me.lbla8)
        Me.panelsheet.Controls.Add(Me.lblm8)
        Me.panelsheet.Controls.Add(Me.lbld8)
        Me.panelsheet.Controls.Add(Me.picu9)
        Me.panelsheet.Controls.Add(Me.lbla9)
        Me.panelsheet.Controls.Add(Me.lblm9)
        Me.panelsheet.Controls.Add(Me.lbld9)
        Me.panelsheet.Controls.Add(Me.picu10)
        Me.panelsheet.Controls.Add(Me.lbla10)
        Me.panelsheet.Controls.Add(Me.lblm10)
        Me.panelsheet.Controls.Add(Me.lbld10)
        Me.panelsheet.Controls.Add(Me.picu11)
        Me.panelsheet.Controls.Add(Me.lbla11)
        Me.panelsheet.Controls.Add(Me.lblm11)
        Me.panelsheet.Controls.Add(Me.lbld11)
        Me.panelsheet.Controls.Add(Me.picu12)
        Me.panelsheet.Controls.Add(Me.lbla12)
        Me.panelsheet.Controls.Add(Me.lblm12)
        Me.panelsheet.Controls.Add(Me.lbld12)
        Me.panelsheet.Controls.Add(Me.picu13)
        Me.panelsheet.Controls.Add(Me.lbla13)
        Me.panelsheet.Controls.Add(Me.lblm13)
        Me.panelsheet.Controls.Add(Me.lbld13)
        Me.panelsheet.Controls.Add(Me.picu14)
        Me.panelsheet.Controls.Add(Me.lbla14)
        Me.panelsheet.Controls.Add(Me.lblm14)
        Me.panelsheet.Controls.Add(Me.lbld14)
        Me.panelsheet.Controls.Add(Me.picu15)
        Me.panelsheet.Controls.Add(Me.lbla15)
        Me.panelsheet.Controls.Add(Me.lblm15)
        Me.panelsheet.Controls.Add(Me.lbld15)
        Me.panelsheet.Controls.Add(Me.picu16)
        Me.panelsheet.Controls.Add(Me.lbla16)
        Me.panelsheet.Controls.Add(Me.lblm16)
        Me.panelsheet.Controls.Add(Me.lbld16)
        Me.panelsheet.Controls.Add(Me.Label33)
        Me.panelsheet.Controls.Add(Me.lblfirst)
        Me.panelsheet.Controls.Add(Me.Label34)
        Me.panelsheet.Controls.Add(Me.lbllast)
        Me.panelsheet.Controls.Add(Me.Button5)
        Me.panelsheet.Controls.Add(Me.Button2)
        Me.panelsheet.Controls.Add(Me.Label47)
        Me.panelsheet.Controls.Add(Me.TextBox1)
        Me.panelsheet.Controls.Add(Me.Button6)
        Me.panelsheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelsheet.Location = New System.Drawing.Point(52, 44)
        Me.panelsheet.Name = "panelsheet"
        Me.panelsheet.Size = New System.Drawing.Size(929, 526)
        Me.panelsheet.TabIndex = 24
        Me.panelsheet.Visible = False
        '
        'PictureBox48
        '
        Me.PictureBox48.Image = Global.GalmeVel.My.Resources.Resources.scr_2_based
        Me.PictureBox48.Location = New System.Drawing.Point(10, 8)
        Me.PictureBox48.Name = "PictureBox48"
        Me.PictureBox48.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox48.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox48.TabIndex = 0
        Me.PictureBox48.TabStop = False
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(50, 16)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(400, 18)
        Me.Label49.TabIndex = 1
        Me.Label49.Text = "Log and hardware sheet"
        '
        'Label46
        '
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(900, 6)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(18, 18)
        Me.Label46.TabIndex = 2
        Me.Label46.Text = "X"
        '
        'Label50
        '
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(50, 48)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(170, 16)
        Me.Label50.TabIndex = 3
        Me.Label50.Text = "Type"
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(230, 48)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(520, 16)
        Me.Label51.TabIndex = 4
        Me.Label51.Text = "Message"
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(760, 48)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(150, 16)
        Me.Label52.TabIndex = 5
        Me.Label52.Text = "Date"
        Me.Label52.Visible = False
        '
        'picu1
        '
        Me.picu1.Location = New System.Drawing.Point(20, 72)
        Me.picu1.Name = "picu1"
        Me.picu1.Size = New System.Drawing.Size(20, 20)
        Me.picu1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picu1.TabIndex = 6
        Me.picu1.TabStop = False
        Me.picu1.Visible = False
        '
        'lbla1
        '
        Me.lbla1.Location = New System.Drawing.Point(50, 74)
        Me.lbla1.Name = "lbla1"
        Me.lbla1.Size = New System.Drawing.Size(170, 16)
        Me.lbla1.TabIndex = 7
        Me.lbla1.Text = ""
        Me.lbla1.Visible = False
        '
        'lblm1
        '
        Me.lblm1.Location = New System.Drawing.Point(230, 74)
        Me.lblm1.Name = "lblm1"
        Me.lblm1.Size = New System.Drawing.Size(520, 16)
        Me.lblm1.TabIndex = 8
        Me.lblm1.Text = ""
        Me.lblm1.Visible = False
        '
        'lbld1
        '
        Me.lbld1.Location = New System.Drawing.Point(760, 74)
        Me.lbld1.Name = "lbld1"
        Me.lbld1.Size = New System.Drawing.Size(160, 16)
        Me.lbld1.TabIndex = 9
        Me.lbld1.Text = ""
        Me.lbld1.Visible = False
        '
        'picu2
        '
        Me.picu2.Location = New System.Drawing.Point(20, 96)
        Me.picu2.Name = "picu2"
        Me.picu2.Size = New System.Drawing.Size(20, 20)
        Me.picu2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picu2.TabIndex = 10
        Me.picu2.TabStop = False
        Me.picu2.Visible = False
        '
        'lbla2
        '
        Me.lbla2.Location = New System.Drawing.Point(50, 98)
        Me.lbla2.Name = "lbla2"
        Me.lbla2.Size = New System.Drawing.Size(170, 16)
        Me.lbla2.TabIndex = 11
        Me.lbla2.Text = ""
        Me.lbla2.Visible = False
        '
        'lblm2
        '
        Me.lblm2.Location = New System.Drawing.Point(230, 98)
        Me.lblm2.Name = "lblm2"
        Me.lblm2.Size = New System.Drawing.Size(520, 16)
        Me.lblm2.TabIndex = 12
        Me.lblm2.Text = ""
        Me.lblm2.Visible = False
        '
        'lbld2
        '
        Me.lbld2.Location = New System.Drawing.Point(760, 98)
        Me.lbld2.Name = "lbld2"
        Me.lbld2.Size = New System.Drawing.Size(160, 16)
        Me.lbld2.TabIndex = 13
        Me.lbld2.Text = ""
        Me.lbld2.Visible = False
        '
        'picu3
        '
        Me.picu3.Location = New System.Drawing.Point(20, 120)
        Me.picu3.Name = "picu3"
        Me.picu3.Size = New System.Drawing.Size(20, 20)
        Me.picu3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picu3.TabIndex = 14
        Me.picu3.TabStop = False
        Me.picu3.Visible = False
        '
        'lbla3
        '
        Me.lbla3.Location = New System.Drawing.Point(50, 122)
        Me.lbla3.Name = "lbla3"
        Me.lbla3.Size = New System.Drawing.Size(170, 16)
        Me.lbla3.TabIndex = 15
        Me.lbla3.Text = ""
        Me.lbla3.Visible = False
        '
        'lblm3
        '
        Me.lblm3.Location = New System.Drawing.Point(230, 122)
        Me.lblm3.Name = "lblm3"
        Me.lblm3.Size = New System.Drawing.Size(520, 16)
        Me.lblm3.TabIndex = 16
        Me.lblm3.Text = ""
        Me.lblm3.Visible = False
        '
        'lbld3
        '
        Me.lbld3.Location = New System.Drawing.Point(760, 122)
        Me.lbld3.Name = "lbld3"
        Me.lbld3.Size = New System.Drawing.Size(160, 16)
        Me.lbld3.TabIndex = 17
        Me.lbld3.Text = ""
        Me.lbld3.Visible = False
        '
        'picu4
        '
        Me.picu4.Location = New System.Drawing.Point(20, 144)
        Me.picu4.Name = "picu4"
        Me.picu4.Size = New System.Drawing.Size(20, 20)
        Me.picu4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picu4.TabIndex = 18
        Me.picu4.TabStop = False
        Me.picu4.Visible = False
        '
        'lbla4
        '
        Me.lbla4.Location = New System.Drawing.Point(50, 146)
        Me.lbla4.Name = "lbla4"
        Me.lbla4.Size = New System.Drawing.Size(170, 16)
        Me.lbla4.TabIndex = 19
        Me.lbla4.Text = ""
        Me.lbla4.Visible = False
        '
        'lblm4
        '
        Me.lblm4.Location = New System.Drawing.Point(230, 146)
        Me.lblm4.Name = "lblm4"
        Me.lblm4.Size = New System.Drawing.Size(520, 16)
        Me.lblm4.TabIndex = 20
        Me.lblm4.Text = ""
        Me.lblm4.Visible = False
        '
        'lbld4
        '
        Me.lbld4.Location = New System.Drawing.Point(760, 146)
        Me.lbld4.Name = "lbld4"
        Me.lbld4.Size = New System.Drawing.Size(160, 16)
        Me.lbld4.TabIndex = 21
        Me.lbld4.Text = ""
        Me.lbld4.Visible = False
        '
        'picu5
        '
        Me.picu5.Location = New System.Drawing.Point(20, 168)
        Me.picu5.Name = "picu5"
        Me.picu5.Size = New System.Drawing.Size(20, 20)
        Me.picu5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picu5.TabIndex = 22
        Me.picu5.TabStop = False
        Me.picu5.Visible = False
        '
        'lbla5
        '
        Me.lbla5.Location = New System.Drawing.Point(50, 170)
        Me.lbla5.Name = "lbla5"
        Me.lbla5.Size = New System.Drawing.Size(170, 16)
        Me.lbla5.TabIndex = 23
        Me.lbla5.Text = ""
        Me.lbla5.Visible = False
        '
        'lblm5
        '
        Me.lblm5.Location = New System.Drawing.Point(230, 170)
        Me.lblm5.Name = "lblm5"
        Me.lblm5.Size = New System.Drawing.Size(520, 16)
        Me.lblm5.TabIndex = 24
        Me.lblm5.Text = ""
        Me.lblm5.Visible = False
        '
        'lbld5
        '
        Me.lbld5.Location = New System.Drawing.Point(760, 170)
        Me.lbld5.Name = "lbld5"
        Me.lbld5.Size = New System.Drawing.Size(160, 16)
        Me.lbld5.TabIndex = 25
        Me.lbld5.Text = ""
        Me.lbld5.Visible = False
        '
        'picu6
        '
        Me.picu6.Location = New System.Drawing.Point(20, 192)
        Me.picu6.Name = "picu6"
        Me.picu6.Size = New System.Drawing.Size(20, 20)
        Me.picu6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picu6.TabIndex = 26
        Me.picu6.TabStop = False
        Me.picu6.Visible = False
        '
        'lbla6
        '
        Me.lbla6.Location = New System.Drawing.Point(50, 194)
        Me.lbla6.Name = "lbla6"
        Me.lbla6.Size = New System.Drawing.Size(170, 16)
        Me.lbla6.TabIndex = 27
        Me.lbla6.Text = ""
        Me.lbla6.Visible = False
        '
        'lblm6
        '
        Me.lblm6.Location = New System.Drawing.Point(230, 194)
        Me.lblm6.Name = "lblm6"
        Me.lblm6.Size = New System.Drawing.Size(520, 16)
        Me.lblm6.TabIndex = 28
        Me.lblm6.Text = ""
        Me.lblm6.Visible = False
        '
        'lbld6
        '
        Me.lbld6.Location = New System.Drawing.Point(760, 194)
        Me.lbld6.Name = "lbld6"
        Me.lbld6.Size = New System.Drawing.Size(160, 16)
        Me.lbld6.TabIndex = 29
        Me.lbld6.Text = ""
        Me.lbld6.Visible = False
        '
        'picu7
        '
        Me.picu7.Location = New System.Drawing.Point(20, 216)
        Me.picu7.Name = "picu7"
        Me.picu7.Size = New System.Drawing.Size(20, 20)
        Me.picu7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picu7.TabIndex = 30
        Me.picu7.TabStop = False
        Me.picu7.Visible = False
        '
        'lbla7
        '
        Me.lbla7.Location = New System.Drawing.Point(50, 218)
        Me.lbla7.Name = "lbla7"
        Me.lbla7.Size = New System.Drawing.Size(170, 16)
        Me.lbla7.TabIndex = 31
        Me.lbla7.Text = ""
        Me.lbla7.Visible = False
        '
        'lblm7
        '
        Me.lblm7.Location = New System.Drawing.Point(230, 218)
        Me.lblm7.Name = "lblm7"
        Me.lblm7.Size = New System.Drawing.Size(520, 16)
        Me.lblm7.TabIndex = 32
        Me.lblm7.Text = ""
        Me.lblm7.Visible = False
        '
        'lbld7
        '
        Me.lbld7.Location = New System.Drawing.Point(760, 218)
        Me.lbld7.Name = "lbld7"
        Me.lbld7.Size = New System.Drawing.Size(160, 16)
        Me.lbld7.TabIndex = 33
        Me.lbld7.Text = ""
        Me.lbld7.Visible = False
        '
        'picu8
        '
        Me.picu8.Location = New System.Drawing.Point(20, 240)
        Me.picu8.Name = "picu8"
        Me.picu8.Size = New System.Drawing.Size(20, 20)
        Me.picu8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picu8.TabIndex = 34
        Me.picu8.TabStop = False
        Me.picu8.Visible = False
        '
        'lbla8
        '
        Me.lbla8.Location = New System.Drawing.Point(50, 242)
        Me.lbla8.Name = "lbla8"
        Me.lbla8.Size = New System.Drawing.Size(170, 16)
        Me.lbla8.TabIndex = 35
        Me.lbla8.Text = ""
        Me.lbla8.Visible = False
        '
        'lblm8
        '
        Me.lblm8.Location = New System.Drawing.Point(230, 242)
        Me.lblm8.Name = "lblm8"
        Me.lblm8.Size = New System.Drawing.Size(520, 16)
        Me.lblm8.TabIndex = 36
        Me.lblm8.Text = ""
        Me.lblm8.Visible = False
        '
        'lbld8
        '
        Me.lbld8.Location = New System.Drawing.Point(760, 242)
        Me.lbld8.Name = "lbld8"
        Me.lbld8.Size = New System.Drawing.Size(160, 16)
        Me.lbld8.TabIndex = 37
        Me.lbld8.Text = ""
        Me.lbld8.Visible = False
        '
        'picu9
        '
        Me.picu9.Location = New System.Drawing.Point(20, 264)
        Me.picu9.Name = "picu9"
        Me.picu9.Size = New System.Drawing.Size(20, 20)
        Me.picu9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picu9.TabIndex = 38
        Me.picu9.TabStop = False
        Me.picu9.Visible = False
        '
        'lbla9
        '
        Me.lbla9.Location = New System.Drawing.Point(50, 266)
        Me.lbla9.Name = "lbla9"
        Me.lbla9.Size = New System.Drawing.Size(170, 16)
        Me.lbla9.TabIndex = 39
        Me.lbla9.Text = ""
        Me.lbla9.Visible = False
        '
        'lblm9
        '
        Me.lblm9.Location = New System.Drawing.Point(230, 266)
        Me.lblm9.Name = "lblm9"
        Me.lblm9.Size = New System.Drawing.Size(520, 16)
        Me.lblm9.TabIndex = 40
        Me.lblm9.Text = ""
        Me.lblm9.Visible = False
        '
        'lbld9
        '
        Me.lbld9.Location = New System.Drawing.Point(760, 266)
        Me.lbld9.Name = "lbld9"
        Me.lbld9.Size = New System.Drawing.Size(160, 16)
        Me.lbld9.TabIndex = 41
        Me.lbld9.Text = ""
        Me.lbld9.Visible = False
        '
        'picu10
        '
        Me.picu10.Location = New System.Drawing.Point(20, 288)
        Me.picu10.Name = "picu10"
        Me.picu10.Size = New System.Drawing.Size(20, 20)
        Me.picu10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picu10.TabIndex = 42
        Me.picu10.TabStop = False
        Me.picu10.Visible = False
        '
        'lbla10
        '
        Me.lbla10.Location = New System.Drawing.Point(50, 290)
        Me.lbla10.Name = "lbla10"
        Me.lbla10.Size = New System.Drawing.Size(170, 16)
        Me.lbla10.TabIndex = 43
        Me.lbla10.Text = ""
        Me.lbla10.Visible = False
        '
        'lblm10
        '
        Me.lblm10.Location = New System.Drawing.Point(230, 290)
        Me.lblm10.Name = "lblm10"
        Me.lblm10.Size = New System.Drawing.Size(520, 16)
        Me.lblm10.TabIndex = 44
        Me.lblm10.Text = ""
        Me.lblm10.Visible = False
        '
        'lbld10
        '
        Me.lbld10.Location = New System.Drawing.Point(760, 290)
        Me.lbld10.Name = "lbld10"
        Me.lbld10.Size = New System.Drawing.Size(160, 16)
        Me.lbld10.TabIndex = 45
        Me.lbld10.Text = ""
        Me.lbld10.Visible = False
        '
        'picu11
        '
        Me.picu11.Location = New System.Drawing.Point(20, 312)
        Me.picu11.Name = "picu11"
        Me.picu11.Size = New System.Drawing.Size(20, 20)
        Me.picu11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picu11.TabIndex = 46
        Me.picu11.TabStop = False
        Me.picu11.Visible = False
        '
        'lbla11
        '
        Me.lbla11.Location = New System.Drawing.Point(50, 314)
        Me.lbla11.Name = "lbla11"
        Me.lbla11.Size = New System.Drawing.Size(170, 16)
        Me.lbla11.TabIndex = 47
        Me.lbla11.Text = ""
        Me.lbla11.Visible = False
        '
        'lblm11
        '
        Me.lblm11.Location = New System.Drawing.Point(230, 314)
        Me.lblm11.Name = "lblm11"
        Me.lblm11.Size = New System.Drawing.Size(520, 16)
        Me.lblm11.TabIndex = 48
        Me.lblm11.Text = ""
        Me.lblm11.Visible = False
        '
        'lbld11
        '
        Me.lbld11.Location = New System.Drawing.Point(760, 314)
        Me.lbld11.Name = "lbld11"
        Me.lbld11.Size = New System.Drawing.Size(160, 16)
        Me.lbld11.TabIndex = 49
        Me.lbld11.Text = ""
        Me.lbld11.Visible = False
        '
        'picu12
        '
        Me.picu12.Location = New System.Drawing.Point(20, 336)
        Me.picu12.Name = "picu12"
        Me.picu12.Size = New System.Drawing.Size(20, 20)
        Me.picu12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picu12.TabIndex = 50
        Me.picu12.TabStop = False
        Me.picu12.Visible = False
        '
        'lbla12
        '
        Me.lbla12.Location = New System.Drawing.Point(50, 338)
        Me.lbla12.Name = "lbla12"
        Me.lbla12.Size = New System.Drawing.Size(170, 16)
        Me.lbla12.TabIndex = 51
        Me.lbla12.Text = ""
        Me.lbla12.Visible = False
        '
        'lblm12
        '
        Me.lblm12.Location = New System.Drawing.Point(230, 338)
        Me.lblm12.Name = "lblm12"
        Me.lblm12.Size = New System.Drawing.Size(520, 16)
        Me.lblm12.TabIndex = 52
        Me.lblm12.Text = ""
        Me.lblm12.Visible = False
        '
        'lbld12
        '
        Me.lbld12.Location = New System.Drawing.Point(760, 338)
        Me.lbld12.Name = "lbld12"
        Me.lbld12.Size = New System.Drawing.Size(160, 16)
        Me.lbld12.TabIndex = 53
        Me.lbld12.Text = ""
        Me.lbld12.Visible = False
        '
        'picu13
        '
        Me.picu13.Location = New System.Drawing.Point(20, 360)
        Me.picu13.Name = "picu13"
        Me.picu13.Size = New System.Drawing.Size(20, 20)
        Me.picu13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picu13.TabIndex = 54
        Me.picu13.TabStop = False
        Me.picu13.Visible = False
        '
        'lbla13
        '
        Me.lbla13.Location = New System.Drawing.Point(50, 362)
        Me.lbla13.Name = "lbla13"
        Me.lbla13.Size = New System.Drawing.Size(170, 16)
        Me.lbla13.TabIndex = 55
        Me.lbla13.Text = ""
        Me.lbla13.Visible = False
        '
        'lblm13
        '
        Me.lblm13.Location = New System.Drawing.Point(230, 362)
        Me.lblm13.Name = "lblm13"
        Me.lblm13.Size = New System.Drawing.Size(520, 16)
        Me.lblm13.TabIndex = 56
        Me.lblm13.Text = ""
        Me.lblm13.Visible = False
        '
        'lbld13
        '
        Me.lbld13.Location = New System.Drawing.Point(760, 362)
        Me.lbld13.Name = "lbld13"
        Me.lbld13.Size = New System.Drawing.Size(160, 16)
        Me.lbld13.TabIndex = 57
        Me.lbld13.Text = ""
        Me.lbld13.Visible = False
        '
        'picu14
        '
        Me.picu14.Location = New System.Drawing.Point(20, 384)
        Me.picu14.Name = "picu14"
        Me.picu14.Size = New System.Drawing.Size(20, 20)
        Me.picu14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picu14.TabIndex = 58
        Me.picu14.TabStop = False
        Me.picu14.Visible = False
        '
        'lbla14
        '
        Me.lbla14.Location = New System.Drawing.Point(50, 386)
        Me.lbla14.Name = "lbla14"
        Me.lbla14.Size = New System.Drawing.Size(170, 16)
        Me.lbla14.TabIndex = 59
        Me.lbla14.Text = ""
        Me.lbla14.Visible = False
        '
        'lblm14
        '
        Me.lblm14.Location = New System.Drawing.Point(230, 386)
        Me.lblm14.Name = "lblm14"
        Me.lblm14.Size = New System.Drawing.Size(520, 16)
        Me.lblm14.TabIndex = 60
        Me.lblm14.Text = ""
        Me.lblm14.Visible = False
        '
        'lbld14
        '
        Me.lbld14.Location = New System.Drawing.Point(760, 386)
        Me.lbld14.Name = "lbld14"
        Me.lbld14.Size = New System.Drawing.Size(160, 16)
        Me.lbld14.TabIndex = 61
        Me.lbld14.Text = ""
        Me.lbld14.Visible = False
        '
        'picu15
        '
        Me.picu15.Location = New System.Drawing.Point(20, 408)
        Me.picu15.Name = "picu15"
        Me.picu15.Size = New System.Drawing.Size(20, 20)
        Me.picu15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picu15.TabIndex = 62
        Me.picu15.TabStop = False
        Me.picu15.Visible = False
        '
        'lbla15
        '
        Me.lbla15.Location = New System.Drawing.Point(50, 410)
        Me.lbla15.Name = "lbla15"
        Me.lbla15.Size = New System.Drawing.Size(170, 16)
        Me.lbla15.TabIndex = 63
        Me.lbla15.Text = ""
        Me.lbla15.Visible = False
        '
        'lblm15
        '
        Me.lblm15.Location = New System.Drawing.Point(230, 410)
        Me.lblm15.Name = "lblm15"
        Me.lblm15.Size = New System.Drawing.Size(520, 16)
        Me.lblm15.TabIndex = 64
        Me.lblm15.Text = ""
        Me.lblm15.Visible = False
        '
        'lbld15
        '
        Me.lbld15.Location = New System.Drawing.Point(760, 410)
        Me.lbld15.Name = "lbld15"
        Me.lbld15.Size = New System.Drawing.Size(160, 16)
        Me.lbld15.TabIndex = 65
        Me.lbld15.Text = ""
        Me.lbld15.Visible = False
        '
        'picu16
        '
        Me.picu16.Location = New System.Drawing.Point(20, 432)
        Me.picu16.Name = "picu16"
        Me.picu16.Size = New System.Drawing.Size(20, 20)
        Me.picu16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picu16.TabIndex = 66
        Me.picu16.TabStop = False
        Me.picu16.Visible = False
        '
        'lbla16
        '
        Me.lbla16.Location = New System.Drawing.Point(50, 434)
        Me.lbla16.Name = "lbla16"
        Me.lbla16.Size = New System.Drawing.Size(170, 16)
        Me.lbla16.TabIndex = 67
        Me.lbla16.Text = ""
        Me.lbla16.Visible = False
        '
        'lblm16
        '
        Me.lblm16.Location = New System.Drawing.Point(230, 434)
        Me.lblm16.Name = "lblm16"
        Me.lblm16.Size = New System.Drawing.Size(520, 16)
        Me.lblm16.TabIndex = 68
        Me.lblm16.Text = ""
        Me.lblm16.Visible = False
        '
        'lbld16
        '
        Me.lbld16.Location = New System.Drawing.Point(760, 434)
        Me.lbld16.Name = "lbld16"
        Me.lbld16.Size = New System.Drawing.Size(160, 16)
        Me.lbld16.TabIndex = 69
        Me.lbld16.Text = ""
        Me.lbld16.Visible = False
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(20, 478)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(50, 16)
        Me.Label33.TabIndex = 70
        Me.Label33.Text = "Record:"
        '
        'lblfirst
        '
        Me.lblfirst.Location = New System.Drawing.Point(72, 478)
        Me.lblfirst.Name = "lblfirst"
        Me.lblfirst.Size = New System.Drawing.Size(50, 16)
        Me.lblfirst.TabIndex = 71
        Me.lblfirst.Text = "0"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(124, 478)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(24, 16)
        Me.Label34.TabIndex = 72
        Me.Label34.Text = "of"
        '
        'lbllast
        '
        Me.lbllast.Location = New System.Drawing.Point(150, 478)
        Me.lbllast.Name = "lbllast"
        Me.lbllast.Size = New System.Drawing.Size(50, 16)
        Me.lbllast.TabIndex = 73
        Me.lbllast.Text = "0"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(230, 472)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 28)
        Me.Button5.TabIndex = 74
        Me.Button5.Text = "Back"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(320, 472)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 28)
        Me.Button2.TabIndex = 75
        Me.Button2.Text = "Next"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(480, 478)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(100, 16)
        Me.Label47.TabIndex = 76
        Me.Label47.Text = "Go to record:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(580, 475)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(60, 20)
        Me.TextBox1.TabIndex = 77
        Me.TextBox1.Text = ""
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(650, 472)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(60, 28)
        Me.Button6.TabIndex = 78
        Me.Button6.Text = "Go"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Panel25
        '
        Me.Panel25.Controls.Add(Me.Panel26)
        Me.Panel25.Controls.Add(Me.Label39)
        Me.Panel25.Controls.Add(Me.lbldn)
        Me.Panel25.Controls.Add(Me.Label43)
        Me.Panel25.Controls.Add(Me.lbllt)
        Me.Panel25.Controls.Add(Me.Button9)
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Location = New System.Drawing.Point(115, 53)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(752, 561)
        Me.Panel25.TabIndex = 25
        Me.Panel25.Visible = False
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.Label38)
        Me.Panel26.Controls.Add(Me.Label44)
        Me.Panel26.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel26.Location = New System.Drawing.Point(0, 0)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(750, 50)
        Me.Panel26.TabIndex = 0
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Location = New System.Drawing.Point(16, 16)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(400, 18)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "License details"
        '
        'Label44
        '
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(722, 14)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(18, 18)
        Me.Label44.TabIndex = 1
        Me.Label44.Text = "X"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(40, 80)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(150, 16)
        Me.Label39.TabIndex = 1
        Me.Label39.Text = "Device name:"
        '
        'lbldn
        '
        Me.lbldn.Location = New System.Drawing.Point(200, 80)
        Me.lbldn.Name = "lbldn"
        Me.lbldn.Size = New System.Drawing.Size(500, 16)
        Me.lbldn.TabIndex = 2
        Me.lbldn.Text = ""
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(40, 116)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(150, 16)
        Me.Label43.TabIndex = 3
        Me.Label43.Text = "License:"
        '
        'lbllt
        '
        Me.lbllt.Location = New System.Drawing.Point(200, 116)
        Me.lbllt.Name = "lbllt"
        Me.lbllt.Size = New System.Drawing.Size(500, 16)
        Me.lbllt.TabIndex = 4
        Me.lbllt.Text = "Zenvetix PC Diagnostics - FREE "
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(200, 160)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(180, 30)
        Me.Button9.TabIndex = 5
        Me.Button9.Text = "Activate subscription"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Panel24
        '
        Me.Panel24.Controls.Add(Me.Label35)
        Me.Panel24.Controls.Add(Me.Label45)
        Me.Panel24.Controls.Add(Me.Label36)
        Me.Panel24.Controls.Add(Me.txtun)
        Me.Panel24.Controls.Add(Me.Label37)
        Me.Panel24.Controls.Add(Me.txtpw)
        Me.Panel24.Controls.Add(Me.Button7)
        Me.Panel24.Controls.Add(Me.lblerr)
        Me.Panel24.Controls.Add(Me.lblprobe)
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Location = New System.Drawing.Point(165, 49)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(722, 530)
        Me.Panel24.TabIndex = 26
        Me.Panel24.Visible = False
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(20, 20)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(500, 22)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "Activate subscription"
        '
        'Label45
        '
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(694, 8)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(18, 18)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "X"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(150, 120)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(100, 16)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Name:"
        '
        'txtun
        '
        Me.txtun.Location = New System.Drawing.Point(260, 116)
        Me.txtun.Name = "txtun"
        Me.txtun.Size = New System.Drawing.Size(280, 20)
        Me.txtun.TabIndex = 3
        Me.txtun.Text = ""
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(150, 160)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(100, 16)
        Me.Label37.TabIndex = 4
        Me.Label37.Text = "Password:"
        '
        'txtpw
        '
        Me.txtpw.Location = New System.Drawing.Point(260, 156)
        Me.txtpw.Name = "txtpw"
        Me.txtpw.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpw.Size = New System.Drawing.Size(280, 20)
        Me.txtpw.TabIndex = 5
        Me.txtpw.Text = ""
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(260, 200)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(120, 30)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "Activate"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'lblerr
        '
        Me.lblerr.ForeColor = System.Drawing.Color.Red
        Me.lblerr.Location = New System.Drawing.Point(150, 250)
        Me.lblerr.Name = "lblerr"
        Me.lblerr.Size = New System.Drawing.Size(420, 18)
        Me.lblerr.TabIndex = 7
        Me.lblerr.Text = ""
        '
        'lblprobe
        '
        Me.lblprobe.Location = New System.Drawing.Point(150, 280)
        Me.lblprobe.Name = "lblprobe"
        Me.lblprobe.Size = New System.Drawing.Size(420, 18)
        Me.lblprobe.TabIndex = 8
        Me.lblprobe.Text = ""
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.Label53)
        Me.Panel16.Controls.Add(Me.Label48)
        Me.Panel16.Controls.Add(Me.lblversion)
        Me.Panel16.Controls.Add(Me.Button8)
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Location = New System.Drawing.Point(137, 41)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(796, 448)
        Me.Panel16.TabIndex = 27
        Me.Panel16.Visible = False
        '
        'Label53
        '
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(20, 20)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(500, 22)
        Me.Label53.TabIndex = 0
        Me.Label53.Text = "Zenvetix PC Diagnostics"
        '
        'Label48
        '
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(768, 8)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(18, 18)
        Me.Label48.TabIndex = 1
        Me.Label48.Text = "X"
        '
        'lblversion
        '
        Me.lblversion.Location = New System.Drawing.Point(20, 60)
        Me.lblversion.Name = "lblversion"
        Me.lblversion.Size = New System.Drawing.Size(500, 18)
        Me.lblversion.TabIndex = 2
        Me.lblversion.Text = "Version: "
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(680, 400)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(90, 30)
        Me.Button8.TabIndex = 3
        Me.Button8.Text = "OK"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Panel27
        '
        Me.Panel27.Controls.Add(Me.Label54)
        Me.Panel27.Controls.Add(Me.Label56)
        Me.Panel27.Controls.Add(Me.Label55)
        Me.Panel27.Controls.Add(Me.TextBox3)
        Me.Panel27.Controls.Add(Me.Button11)
        Me.Panel27.Controls.Add(Me.Button12)
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel27.Location = New System.Drawing.Point(58, 43)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(437, 149)
        Me.Panel27.TabIndex = 28
        Me.Panel27.Visible = False
        '
        'Label54
        '
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(10, 8)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(300, 18)
        Me.Label54.TabIndex = 0
        Me.Label54.Text = "Settings"
        '
        'Label56
        '
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(410, 6)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(18, 18)
        Me.Label56.TabIndex = 1
        Me.Label56.Text = "X"
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(10, 50)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(115, 16)
        Me.Label55.TabIndex = 2
        Me.Label55.Text = "WMI namespace:"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(130, 46)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(290, 20)
        Me.TextBox3.TabIndex = 3
        Me.TextBox3.Text = ""
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(130, 90)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(90, 28)
        Me.Button11.TabIndex = 4
        Me.Button11.Text = "Save"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(230, 90)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(90, 28)
        Me.Button12.TabIndex = 5
        Me.Button12.Text = "Reset"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.Images.AddStrip(New System.Drawing.Bitmap(47 * 16, 16))
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.Images.AddStrip(New System.Drawing.Bitmap(47 * 16, 16))
        '
        'ImageList3
        '
        Me.ImageList3.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList3.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList3.Images.AddStrip(New System.Drawing.Bitmap(47 * 16, 16))
        '
        'ImageList4
        '
        Me.ImageList4.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList4.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList4.Images.AddStrip(New System.Drawing.Bitmap(47 * 16, 16))
        '
        'ImageList5
        '
        Me.ImageList5.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList5.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList5.Images.AddStrip(New System.Drawing.Bitmap(47 * 16, 16))
        '
        'ImageListdiag
        '
        Me.ImageListdiag.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListdiag.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListdiag.Images.AddStrip(New System.Drawing.Bitmap(4 * 16, 16))
        '
        'ImageListtv
        '
        Me.ImageListtv.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListtv.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListtv.Images.AddStrip(New System.Drawing.Bitmap(4 * 16, 16))
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = Global.GalmeVel.My.Resources.Resources.pcd2_icon
        Me.NotifyIcon1.Text = "Zenvetix PC Diagnostics"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HardwareToolStripMenuItem, Me.LogToolStripMenuItem, Me.ToolStripSeparator1, Me.SettingsToolStripMenuItem, Me.ToolStripSeparator5, Me.ActivateSubscriptionToolStripMenuItem, Me.LicenseDetailsToolStripMenuItem, Me.ToolStripSeparator4, Me.ViewYourAccountToolStripMenuItem, Me.PurchasePremiumVersionToolStripMenuItem, Me.ToolStripSeparator2, Me.HelpToolStripMenuItem, Me.AboutGalmeVelToolStripMenuItem, Me.ToolStripSeparator3, Me.ExitGalmeVelToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(205, 282)
        '
        'HardwareToolStripMenuItem
        '
        Me.HardwareToolStripMenuItem.Enabled = False
        Me.HardwareToolStripMenuItem.Name = "HardwareToolStripMenuItem"
        Me.HardwareToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.HardwareToolStripMenuItem.Text = "Hardware"
        '
        'LogToolStripMenuItem
        '
        Me.LogToolStripMenuItem.Name = "LogToolStripMenuItem"
        Me.LogToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.LogToolStripMenuItem.Text = "Log"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(201, 6)
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(201, 6)
        '
        'ActivateSubscriptionToolStripMenuItem
        '
        Me.ActivateSubscriptionToolStripMenuItem.Name = "ActivateSubscriptionToolStripMenuItem"
        Me.ActivateSubscriptionToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ActivateSubscriptionToolStripMenuItem.Text = "Activate subscription"
        '
        'LicenseDetailsToolStripMenuItem
        '
        Me.LicenseDetailsToolStripMenuItem.Name = "LicenseDetailsToolStripMenuItem"
        Me.LicenseDetailsToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.LicenseDetailsToolStripMenuItem.Text = "License details"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(201, 6)
        '
        'ViewYourAccountToolStripMenuItem
        '
        Me.ViewYourAccountToolStripMenuItem.Enabled = False
        Me.ViewYourAccountToolStripMenuItem.Name = "ViewYourAccountToolStripMenuItem"
        Me.ViewYourAccountToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ViewYourAccountToolStripMenuItem.Text = "View your account"
        '
        'PurchasePremiumVersionToolStripMenuItem
        '
        Me.PurchasePremiumVersionToolStripMenuItem.Name = "PurchasePremiumVersionToolStripMenuItem"
        Me.PurchasePremiumVersionToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.PurchasePremiumVersionToolStripMenuItem.Text = "Purchase premium version"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(201, 6)
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutGalmeVelToolStripMenuItem
        '
        Me.AboutGalmeVelToolStripMenuItem.Name = "AboutGalmeVelToolStripMenuItem"
        Me.AboutGalmeVelToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.AboutGalmeVelToolStripMenuItem.Text = "About GalmeVel"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(201, 6)
        '
        'ExitGalmeVelToolStripMenuItem
        '
        Me.ExitGalmeVelToolStripMenuItem.Name = "ExitGalmeVelToolStripMenuItem"
        Me.ExitGalmeVelToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ExitGalmeVelToolStripMenuItem.Text = "Exit GalmeVel"
        '
        'FrmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(996, 750)
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.Panel27)
        Me.Controls.Add(Me.Panel24)
        Me.Controls.Add(Me.panelsheet)
        Me.Controls.Add(Me.Panel25)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.picpcd)
        Me.Controls.Add(Me.PicPC)
        Me.Controls.Add(Me.lbltpc)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.lblsystem)
        Me.Controls.Add(Me.PicHeading)
        Me.Controls.Add(Me.lblheading)
        Me.Controls.Add(Me.PanelA)
        Me.Controls.Add(Me.lblug)
        Me.Controls.Add(Me.Picprevious)
        Me.Controls.Add(Me.PictureBox39)
        Me.Controls.Add(Me.PictureBox47)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PanelB)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.panelcustom)
        Me.Controls.Add(Me.lblcs)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel21)
        Me.Controls.Add(Me.Panel22)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = Global.GalmeVel.My.Resources.Resources.pcd2_icon
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zenvetix PC Diagnostics"
        CType(Me.picu16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picu15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picu14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picu13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picu12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picu11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picu10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picu9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picu8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picu7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picu6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picu5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picu4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picu3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Imga2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imga1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imga4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imga3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picforw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picbocerr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picpercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picprevious, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pica5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic8a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic2a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic1a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picselecta3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picselecta2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picselecta1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicHeading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picpcd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picmemu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox46, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel27.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.panelsheet.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.panelcustom.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox37 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox40 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox36 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox34 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox35 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox31 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox33 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox45 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox32 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox44 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox43 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox30 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox28 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox27 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox26 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox42 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox41 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList4 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList5 As System.Windows.Forms.ImageList
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ImageListtv As System.Windows.Forms.ImageList
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents ImageButton7 As System.Windows.Forms.Button
    Friend WithEvents ImageButton6 As System.Windows.Forms.Button
    Friend WithEvents ImageButton5 As System.Windows.Forms.Button
    Friend WithEvents ImageButton4 As System.Windows.Forms.Button
    Friend WithEvents ImageButton3 As System.Windows.Forms.Button
    Friend WithEvents ImageButton2 As System.Windows.Forms.Button
    Friend WithEvents ImageButton1 As System.Windows.Forms.Button
    Friend WithEvents ImageButton0 As System.Windows.Forms.Button
    Friend WithEvents lblbut7 As System.Windows.Forms.Label
    Friend WithEvents lblbut6 As System.Windows.Forms.Label
    Friend WithEvents lblbut5 As System.Windows.Forms.Label
    Friend WithEvents lblbut4 As System.Windows.Forms.Label
    Friend WithEvents lblbut3 As System.Windows.Forms.Label
    Friend WithEvents lblbut2 As System.Windows.Forms.Label
    Friend WithEvents lblbut1 As System.Windows.Forms.Label
    Friend WithEvents lblbut0 As System.Windows.Forms.Label
    Friend WithEvents label1132 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1142 As System.Windows.Forms.Label
    Friend WithEvents Label1141 As System.Windows.Forms.Label
    Friend WithEvents Label1140 As System.Windows.Forms.Label
    Friend WithEvents Label1143 As System.Windows.Forms.Label
    Friend WithEvents Label1144 As System.Windows.Forms.Label
    Friend WithEvents Label1145 As System.Windows.Forms.Label
    Friend WithEvents lblbg As System.Windows.Forms.Label
    Friend WithEvents imga1 As System.Windows.Forms.PictureBox
    Friend WithEvents Imga2 As System.Windows.Forms.PictureBox
    Friend WithEvents imga3 As System.Windows.Forms.PictureBox
    Friend WithEvents imga4 As System.Windows.Forms.PictureBox
    Friend WithEvents label1149 As System.Windows.Forms.Label

End Class
