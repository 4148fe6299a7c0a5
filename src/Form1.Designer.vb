<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label_da = New System.Windows.Forms.Label()
        Me.Label_Qa = New System.Windows.Forms.Label()
        Me.Label_pre = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmb_tc = New System.Windows.Forms.ComboBox()
        Me.CMB_TL = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Cmb_env = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Cmb_exp = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cmb_crctl = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Cmb_props = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txt_precamb = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.GRPnegreo = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Grp_rght = New System.Windows.Forms.GroupBox()
        Me.CMB_N_reo_R = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txt_N_r_reospc = New System.Windows.Forms.TextBox()
        Me.TXT_curtail_R = New System.Windows.Forms.TextBox()
        Me.Grp_left = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TXT_curtail_L = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.CMB_N_reo_l = New System.Windows.Forms.ComboBox()
        Me.txt_N_l_reospc = New System.Windows.Forms.TextBox()
        Me.txt_N_reod = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CMB_P_Reo = New System.Windows.Forms.ComboBox()
        Me.txt_P_reod = New System.Windows.Forms.TextBox()
        Me.TXT_P_reospc = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TXT_PRJNAME = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Txt_Q = New System.Windows.Forms.TextBox()
        Me.Txt_Gs = New System.Windows.Forms.TextBox()
        Me.Txt_Qc = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Combo_FLR = New System.Windows.Forms.ComboBox()
        Me.RB_span_sim = New System.Windows.Forms.RadioButton()
        Me.RB_span_ext = New System.Windows.Forms.RadioButton()
        Me.RB_span_in = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Txt_Span = New System.Windows.Forms.TextBox()
        Me.Txt_slab_d = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Combo_fc = New System.Windows.Forms.ComboBox()
        Me.deckBox1 = New System.Windows.Forms.GroupBox()
        Me.Chk_lost = New System.Windows.Forms.CheckBox()
        Me.Combo_type = New System.Windows.Forms.ComboBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Text_band = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Txt_space = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_bpt = New System.Windows.Forms.ComboBox()
        Me.txt_wpt = New System.Windows.Forms.ComboBox()
        Me.txt_tpt = New System.Windows.Forms.ComboBox()
        Me.txt_turedek = New System.Windows.Forms.ComboBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Picture_Results = New System.Windows.Forms.PictureBox()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EXITToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GRPnegreo.SuspendLayout()
        Me.Grp_rght.SuspendLayout()
        Me.Grp_left.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.deckBox1.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.Picture_Results, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(836, 474)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.PictureBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.TXT_PRJNAME)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.deckBox1)
        Me.TabPage1.Controls.Add(Me.MenuStrip1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(828, 445)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Design Parameters"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label47)
        Me.GroupBox7.Controls.Add(Me.Label46)
        Me.GroupBox7.Controls.Add(Me.Label_da)
        Me.GroupBox7.Controls.Add(Me.Label_Qa)
        Me.GroupBox7.Controls.Add(Me.Label_pre)
        Me.GroupBox7.Controls.Add(Me.Label45)
        Me.GroupBox7.Location = New System.Drawing.Point(402, 198)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(194, 97)
        Me.GroupBox7.TabIndex = 12
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "QA Testing"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label47.Location = New System.Drawing.Point(104, 51)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(24, 13)
        Me.Label47.TabIndex = 5
        Me.Label47.Text = "d  ="
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(25, 51)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(27, 13)
        Me.Label46.TabIndex = 4
        Me.Label46.Text = "Q  ="
        '
        'Label_da
        '
        Me.Label_da.AutoSize = True
        Me.Label_da.Location = New System.Drawing.Point(137, 51)
        Me.Label_da.Name = "Label_da"
        Me.Label_da.Size = New System.Drawing.Size(27, 13)
        Me.Label_da.TabIndex = 3
        Me.Label_da.Text = "N/A"
        '
        'Label_Qa
        '
        Me.Label_Qa.AutoSize = True
        Me.Label_Qa.Location = New System.Drawing.Point(58, 51)
        Me.Label_Qa.Name = "Label_Qa"
        Me.Label_Qa.Size = New System.Drawing.Size(27, 13)
        Me.Label_Qa.TabIndex = 2
        Me.Label_Qa.Text = "N/A"
        '
        'Label_pre
        '
        Me.Label_pre.AutoSize = True
        Me.Label_pre.Location = New System.Drawing.Point(97, 24)
        Me.Label_pre.Name = "Label_pre"
        Me.Label_pre.Size = New System.Drawing.Size(27, 13)
        Me.Label_pre.TabIndex = 1
        Me.Label_pre.Text = "N/A"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(21, 24)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(67, 13)
        Me.Label45.TabIndex = 0
        Me.Label45.Text = "Precamber ="
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(631, 378)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(106, 31)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Print QA"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(862, 164)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(267, 80)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 9
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label33)
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.cmb_tc)
        Me.GroupBox6.Controls.Add(Me.CMB_TL)
        Me.GroupBox6.Controls.Add(Me.Label31)
        Me.GroupBox6.Controls.Add(Me.Cmb_env)
        Me.GroupBox6.Location = New System.Drawing.Point(602, 116)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(214, 100)
        Me.GroupBox6.TabIndex = 8
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Environmental"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(23, 68)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 13)
        Me.Label33.TabIndex = 32
        Me.Label33.Text = "Period of Creep"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(23, 43)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(79, 13)
        Me.Label32.TabIndex = 31
        Me.Label32.Text = "Age at Loading"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_tc
        '
        Me.cmb_tc.FormattingEnabled = True
        Me.cmb_tc.Items.AddRange(New Object() {"1 day", "3 days", "10 days", "30 days", "100 days", "1 year", "3 years", "10 years", "30 years"})
        Me.cmb_tc.Location = New System.Drawing.Point(103, 65)
        Me.cmb_tc.Name = "cmb_tc"
        Me.cmb_tc.Size = New System.Drawing.Size(83, 21)
        Me.cmb_tc.TabIndex = 30
        '
        'CMB_TL
        '
        Me.CMB_TL.AutoCompleteCustomSource.AddRange(New String() {"1 day", "5 days", "14 days", "21 days", "28 days"})
        Me.CMB_TL.FormattingEnabled = True
        Me.CMB_TL.Items.AddRange(New Object() {"1 day", "3 days", "10 days ", "14 days", "21 days", "28 days"})
        Me.CMB_TL.Location = New System.Drawing.Point(104, 40)
        Me.CMB_TL.Name = "CMB_TL"
        Me.CMB_TL.Size = New System.Drawing.Size(82, 21)
        Me.CMB_TL.TabIndex = 29
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(33, 21)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(66, 13)
        Me.Label31.TabIndex = 28
        Me.Label31.Text = "Environment"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Cmb_env
        '
        Me.Cmb_env.AutoCompleteCustomSource.AddRange(New String() {"arid", "interior", "temperate/inland", "tropical/near-costal"})
        Me.Cmb_env.FormattingEnabled = True
        Me.Cmb_env.Items.AddRange(New Object() {"arid", "interior", "temperate", "tropical"})
        Me.Cmb_env.Location = New System.Drawing.Point(104, 15)
        Me.Cmb_env.Name = "Cmb_env"
        Me.Cmb_env.Size = New System.Drawing.Size(82, 21)
        Me.Cmb_env.TabIndex = 27
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label37)
        Me.GroupBox5.Controls.Add(Me.Cmb_exp)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Controls.Add(Me.cmb_crctl)
        Me.GroupBox5.Location = New System.Drawing.Point(603, 222)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(213, 77)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Crack Control"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(8, 43)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(115, 13)
        Me.Label37.TabIndex = 34
        Me.Label37.Text = "Exposure Classification"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Cmb_exp
        '
        Me.Cmb_exp.FormattingEnabled = True
        Me.Cmb_exp.Items.AddRange(New Object() {"enclosed", "A1", "A2", "B1", "B2", "C1", "C2"})
        Me.Cmb_exp.Location = New System.Drawing.Point(133, 40)
        Me.Cmb_exp.Name = "Cmb_exp"
        Me.Cmb_exp.Size = New System.Drawing.Size(71, 21)
        Me.Cmb_exp.TabIndex = 33
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(8, 18)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(121, 13)
        Me.Label36.TabIndex = 32
        Me.Label36.Text = "Degree of Crack Control"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_crctl
        '
        Me.cmb_crctl.FormattingEnabled = True
        Me.cmb_crctl.Items.AddRange(New Object() {"minor", "moderate", "strong"})
        Me.cmb_crctl.Location = New System.Drawing.Point(133, 15)
        Me.cmb_crctl.Name = "cmb_crctl"
        Me.cmb_crctl.Size = New System.Drawing.Size(71, 21)
        Me.cmb_crctl.TabIndex = 31
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Cmb_props)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.txt_precamb)
        Me.GroupBox4.Location = New System.Drawing.Point(370, 301)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(184, 102)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Formwork Stage"
        Me.GroupBox4.Visible = False
        '
        'Cmb_props
        '
        Me.Cmb_props.FormattingEnabled = True
        Me.Cmb_props.Items.AddRange(New Object() {"No Props", "Mid Span Prop", "Two Props", "Continuous Prop"})
        Me.Cmb_props.Location = New System.Drawing.Point(23, 67)
        Me.Cmb_props.Name = "Cmb_props"
        Me.Cmb_props.Size = New System.Drawing.Size(79, 21)
        Me.Cmb_props.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(19, 32)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(61, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Pre camber"
        '
        'txt_precamb
        '
        Me.txt_precamb.Location = New System.Drawing.Point(87, 29)
        Me.txt_precamb.Name = "txt_precamb"
        Me.txt_precamb.Size = New System.Drawing.Size(68, 20)
        Me.txt_precamb.TabIndex = 0
        Me.txt_precamb.Text = "0"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label44)
        Me.GroupBox3.Controls.Add(Me.GRPnegreo)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.CMB_P_Reo)
        Me.GroupBox3.Controls.Add(Me.txt_P_reod)
        Me.GroupBox3.Controls.Add(Me.TXT_P_reospc)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 195)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(348, 208)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Additional Reinforcement"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(209, 56)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(45, 13)
        Me.Label44.TabIndex = 30
        Me.Label44.Text = "Label44"
        '
        'GRPnegreo
        '
        Me.GRPnegreo.Controls.Add(Me.Label35)
        Me.GRPnegreo.Controls.Add(Me.Grp_rght)
        Me.GRPnegreo.Controls.Add(Me.Grp_left)
        Me.GRPnegreo.Controls.Add(Me.txt_N_reod)
        Me.GRPnegreo.Controls.Add(Me.Label30)
        Me.GRPnegreo.Controls.Add(Me.Label26)
        Me.GRPnegreo.Controls.Add(Me.Label29)
        Me.GRPnegreo.Controls.Add(Me.Label27)
        Me.GRPnegreo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GRPnegreo.Location = New System.Drawing.Point(3, 72)
        Me.GRPnegreo.Name = "GRPnegreo"
        Me.GRPnegreo.Size = New System.Drawing.Size(312, 130)
        Me.GRPnegreo.TabIndex = 29
        Me.GRPnegreo.TabStop = False
        Me.GRPnegreo.Text = "Negative"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(6, 77)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(95, 13)
        Me.Label35.TabIndex = 20
        Me.Label35.Text = "Curtailment Length"
        '
        'Grp_rght
        '
        Me.Grp_rght.Controls.Add(Me.CMB_N_reo_R)
        Me.Grp_rght.Controls.Add(Me.Label38)
        Me.Grp_rght.Controls.Add(Me.Label39)
        Me.Grp_rght.Controls.Add(Me.txt_N_r_reospc)
        Me.Grp_rght.Controls.Add(Me.TXT_curtail_R)
        Me.Grp_rght.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Grp_rght.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grp_rght.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Grp_rght.Location = New System.Drawing.Point(195, 8)
        Me.Grp_rght.Name = "Grp_rght"
        Me.Grp_rght.Size = New System.Drawing.Size(90, 90)
        Me.Grp_rght.TabIndex = 27
        Me.Grp_rght.TabStop = False
        Me.Grp_rght.Text = "Right"
        '
        'CMB_N_reo_R
        '
        Me.CMB_N_reo_R.FormattingEnabled = True
        Me.CMB_N_reo_R.Items.AddRange(New Object() {"None", "10", "12", "16", "20", "24"})
        Me.CMB_N_reo_R.Location = New System.Drawing.Point(5, 17)
        Me.CMB_N_reo_R.Name = "CMB_N_reo_R"
        Me.CMB_N_reo_R.Size = New System.Drawing.Size(54, 21)
        Me.CMB_N_reo_R.TabIndex = 23
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(60, 69)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(23, 13)
        Me.Label38.TabIndex = 26
        Me.Label38.Text = "mm"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(60, 44)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(23, 13)
        Me.Label39.TabIndex = 24
        Me.Label39.Text = "mm"
        '
        'txt_N_r_reospc
        '
        Me.txt_N_r_reospc.Location = New System.Drawing.Point(24, 41)
        Me.txt_N_r_reospc.Name = "txt_N_r_reospc"
        Me.txt_N_r_reospc.Size = New System.Drawing.Size(35, 20)
        Me.txt_N_r_reospc.TabIndex = 22
        Me.txt_N_r_reospc.Text = "300"
        '
        'TXT_curtail_R
        '
        Me.TXT_curtail_R.Location = New System.Drawing.Point(24, 66)
        Me.TXT_curtail_R.Name = "TXT_curtail_R"
        Me.TXT_curtail_R.Size = New System.Drawing.Size(35, 20)
        Me.TXT_curtail_R.TabIndex = 25
        Me.TXT_curtail_R.Text = "2100"
        '
        'Grp_left
        '
        Me.Grp_left.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Grp_left.Controls.Add(Me.Label34)
        Me.Grp_left.Controls.Add(Me.TXT_curtail_L)
        Me.Grp_left.Controls.Add(Me.Label28)
        Me.Grp_left.Controls.Add(Me.CMB_N_reo_l)
        Me.Grp_left.Controls.Add(Me.txt_N_l_reospc)
        Me.Grp_left.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grp_left.Location = New System.Drawing.Point(98, 8)
        Me.Grp_left.Name = "Grp_left"
        Me.Grp_left.Size = New System.Drawing.Size(90, 90)
        Me.Grp_left.TabIndex = 28
        Me.Grp_left.TabStop = False
        Me.Grp_left.Text = "Left"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(60, 69)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(23, 13)
        Me.Label34.TabIndex = 21
        Me.Label34.Text = "mm"
        '
        'TXT_curtail_L
        '
        Me.TXT_curtail_L.Location = New System.Drawing.Point(24, 66)
        Me.TXT_curtail_L.Name = "TXT_curtail_L"
        Me.TXT_curtail_L.Size = New System.Drawing.Size(35, 20)
        Me.TXT_curtail_L.TabIndex = 19
        Me.TXT_curtail_L.Text = "2100"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(60, 44)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(23, 13)
        Me.Label28.TabIndex = 16
        Me.Label28.Text = "mm"
        '
        'CMB_N_reo_l
        '
        Me.CMB_N_reo_l.FormattingEnabled = True
        Me.CMB_N_reo_l.Items.AddRange(New Object() {"None", "10", "12", "16", "20", "24"})
        Me.CMB_N_reo_l.Location = New System.Drawing.Point(5, 17)
        Me.CMB_N_reo_l.Name = "CMB_N_reo_l"
        Me.CMB_N_reo_l.Size = New System.Drawing.Size(54, 21)
        Me.CMB_N_reo_l.TabIndex = 8
        '
        'txt_N_l_reospc
        '
        Me.txt_N_l_reospc.Location = New System.Drawing.Point(24, 41)
        Me.txt_N_l_reospc.Name = "txt_N_l_reospc"
        Me.txt_N_l_reospc.Size = New System.Drawing.Size(35, 20)
        Me.txt_N_l_reospc.TabIndex = 5
        Me.txt_N_l_reospc.Text = "300"
        '
        'txt_N_reod
        '
        Me.txt_N_reod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_N_reod.Location = New System.Drawing.Point(121, 104)
        Me.txt_N_reod.Name = "txt_N_reod"
        Me.txt_N_reod.Size = New System.Drawing.Size(35, 20)
        Me.txt_N_reod.TabIndex = 7
        Me.txt_N_reod.Text = "30"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(46, 28)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(50, 13)
        Me.Label30.TabIndex = 14
        Me.Label30.Text = "Bar Type"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(158, 107)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(23, 13)
        Me.Label26.TabIndex = 18
        Me.Label26.Text = "mm"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(52, 52)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 13)
        Me.Label29.TabIndex = 15
        Me.Label29.Text = "Spacing"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(6, 107)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(117, 13)
        Me.Label27.TabIndex = 17
        Me.Label27.Text = "Depth from Top of Slab"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(178, 55)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(23, 13)
        Me.Label25.TabIndex = 13
        Me.Label25.Text = "mm"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(25, 55)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(117, 13)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "Depth from Top of Slab"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(247, 32)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(23, 13)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "mm"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(142, 32)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 13)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "Spacing"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(25, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 13)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "Bar Type"
        '
        'CMB_P_Reo
        '
        Me.CMB_P_Reo.FormattingEnabled = True
        Me.CMB_P_Reo.Items.AddRange(New Object() {"None", "10", "12", "16", "20", "24"})
        Me.CMB_P_Reo.Location = New System.Drawing.Point(84, 28)
        Me.CMB_P_Reo.Name = "CMB_P_Reo"
        Me.CMB_P_Reo.Size = New System.Drawing.Size(52, 21)
        Me.CMB_P_Reo.TabIndex = 6
        '
        'txt_P_reod
        '
        Me.txt_P_reod.Location = New System.Drawing.Point(137, 52)
        Me.txt_P_reod.Name = "txt_P_reod"
        Me.txt_P_reod.Size = New System.Drawing.Size(35, 20)
        Me.txt_P_reod.TabIndex = 6
        Me.txt_P_reod.Text = "190"
        '
        'TXT_P_reospc
        '
        Me.TXT_P_reospc.FormattingEnabled = True
        Me.TXT_P_reospc.Items.AddRange(New Object() {"250", "500", "750", "1000"})
        Me.TXT_P_reospc.Location = New System.Drawing.Point(192, 28)
        Me.TXT_P_reospc.Name = "TXT_P_reospc"
        Me.TXT_P_reospc.Size = New System.Drawing.Size(52, 21)
        Me.TXT_P_reospc.TabIndex = 4
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(44, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Positive"
        '
        'TXT_PRJNAME
        '
        Me.TXT_PRJNAME.Location = New System.Drawing.Point(6, 409)
        Me.TXT_PRJNAME.Name = "TXT_PRJNAME"
        Me.TXT_PRJNAME.Size = New System.Drawing.Size(493, 20)
        Me.TXT_PRJNAME.TabIndex = 4
        Me.TXT_PRJNAME.Text = "Project Name"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(631, 341)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 31)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Print Results"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Txt_Q)
        Me.GroupBox2.Controls.Add(Me.Txt_Gs)
        Me.GroupBox2.Controls.Add(Me.Txt_Qc)
        Me.GroupBox2.Location = New System.Drawing.Point(602, 9)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(214, 103)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Design Actions"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 68)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 13)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "Live"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(103, 13)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "Superimposed Dead"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(97, 13)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "Construction Stage"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(142, 68)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(26, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "kPa"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(142, 44)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 13)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "kPa"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(142, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "kPa"
        '
        'Txt_Q
        '
        Me.Txt_Q.Location = New System.Drawing.Point(109, 65)
        Me.Txt_Q.Name = "Txt_Q"
        Me.Txt_Q.Size = New System.Drawing.Size(32, 20)
        Me.Txt_Q.TabIndex = 2
        Me.Txt_Q.Text = "3.0"
        '
        'Txt_Gs
        '
        Me.Txt_Gs.Location = New System.Drawing.Point(109, 41)
        Me.Txt_Gs.Name = "Txt_Gs"
        Me.Txt_Gs.Size = New System.Drawing.Size(32, 20)
        Me.Txt_Gs.TabIndex = 1
        Me.Txt_Gs.Text = "1.0"
        '
        'Txt_Qc
        '
        Me.Txt_Qc.Location = New System.Drawing.Point(109, 17)
        Me.Txt_Qc.Name = "Txt_Qc"
        Me.Txt_Qc.Size = New System.Drawing.Size(32, 20)
        Me.Txt_Qc.TabIndex = 0
        Me.Txt_Qc.Text = "1.0"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.Combo_FLR)
        Me.GroupBox1.Controls.Add(Me.RB_span_sim)
        Me.GroupBox1.Controls.Add(Me.RB_span_ext)
        Me.GroupBox1.Controls.Add(Me.RB_span_in)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Txt_Span)
        Me.GroupBox1.Controls.Add(Me.Txt_slab_d)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Combo_fc)
        Me.GroupBox1.Location = New System.Drawing.Point(402, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(194, 182)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Slab Details"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(25, 153)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(109, 13)
        Me.Label43.TabIndex = 19
        Me.Label43.Text = "Fire Resistance Level"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Combo_FLR
        '
        Me.Combo_FLR.FormattingEnabled = True
        Me.Combo_FLR.Items.AddRange(New Object() {"60", "90", "120"})
        Me.Combo_FLR.Location = New System.Drawing.Point(140, 150)
        Me.Combo_FLR.Name = "Combo_FLR"
        Me.Combo_FLR.Size = New System.Drawing.Size(42, 21)
        Me.Combo_FLR.TabIndex = 18
        '
        'RB_span_sim
        '
        Me.RB_span_sim.AutoSize = True
        Me.RB_span_sim.Location = New System.Drawing.Point(22, 128)
        Me.RB_span_sim.Name = "RB_span_sim"
        Me.RB_span_sim.Size = New System.Drawing.Size(84, 17)
        Me.RB_span_sim.TabIndex = 17
        Me.RB_span_sim.Text = "Simple Span"
        Me.RB_span_sim.UseVisualStyleBackColor = True
        '
        'RB_span_ext
        '
        Me.RB_span_ext.AutoSize = True
        Me.RB_span_ext.Checked = True
        Me.RB_span_ext.Location = New System.Drawing.Point(22, 110)
        Me.RB_span_ext.Name = "RB_span_ext"
        Me.RB_span_ext.Size = New System.Drawing.Size(91, 17)
        Me.RB_span_ext.TabIndex = 16
        Me.RB_span_ext.TabStop = True
        Me.RB_span_ext.Text = "External Span"
        Me.RB_span_ext.UseVisualStyleBackColor = True
        '
        'RB_span_in
        '
        Me.RB_span_in.AutoSize = True
        Me.RB_span_in.Location = New System.Drawing.Point(22, 92)
        Me.RB_span_in.Name = "RB_span_in"
        Me.RB_span_in.Size = New System.Drawing.Size(88, 17)
        Me.RB_span_in.TabIndex = 15
        Me.RB_span_in.Text = "Internal Span"
        Me.RB_span_in.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(139, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "MPa"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(93, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Concrete Strength"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(37, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Slab Span"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(141, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "mm"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(141, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "mm"
        '
        'Txt_Span
        '
        Me.Txt_Span.Location = New System.Drawing.Point(103, 65)
        Me.Txt_Span.Name = "Txt_Span"
        Me.Txt_Span.Size = New System.Drawing.Size(36, 20)
        Me.Txt_Span.TabIndex = 3
        Me.Txt_Span.Text = "7000"
        '
        'Txt_slab_d
        '
        Me.Txt_slab_d.Location = New System.Drawing.Point(103, 41)
        Me.Txt_slab_d.Name = "Txt_slab_d"
        Me.Txt_slab_d.Size = New System.Drawing.Size(36, 20)
        Me.Txt_slab_d.TabIndex = 2
        Me.Txt_slab_d.TabStop = False
        Me.Txt_slab_d.Text = "220"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(37, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Slab Depth"
        '
        'Combo_fc
        '
        Me.Combo_fc.FormattingEnabled = True
        Me.Combo_fc.Items.AddRange(New Object() {"15", "25", "32", "40"})
        Me.Combo_fc.Location = New System.Drawing.Point(103, 17)
        Me.Combo_fc.Name = "Combo_fc"
        Me.Combo_fc.Size = New System.Drawing.Size(36, 21)
        Me.Combo_fc.TabIndex = 0
        Me.Combo_fc.Text = "32"
        '
        'deckBox1
        '
        Me.deckBox1.Controls.Add(Me.Chk_lost)
        Me.deckBox1.Controls.Add(Me.Combo_type)
        Me.deckBox1.Controls.Add(Me.PictureBox4)
        Me.deckBox1.Controls.Add(Me.Label42)
        Me.deckBox1.Controls.Add(Me.Label41)
        Me.deckBox1.Controls.Add(Me.Label40)
        Me.deckBox1.Controls.Add(Me.Label19)
        Me.deckBox1.Controls.Add(Me.Text_band)
        Me.deckBox1.Controls.Add(Me.Label5)
        Me.deckBox1.Controls.Add(Me.Txt_space)
        Me.deckBox1.Controls.Add(Me.Label4)
        Me.deckBox1.Controls.Add(Me.Label3)
        Me.deckBox1.Controls.Add(Me.Label2)
        Me.deckBox1.Controls.Add(Me.Label1)
        Me.deckBox1.Controls.Add(Me.txt_bpt)
        Me.deckBox1.Controls.Add(Me.txt_wpt)
        Me.deckBox1.Controls.Add(Me.txt_tpt)
        Me.deckBox1.Controls.Add(Me.txt_turedek)
        Me.deckBox1.Location = New System.Drawing.Point(6, 6)
        Me.deckBox1.Name = "deckBox1"
        Me.deckBox1.Size = New System.Drawing.Size(390, 183)
        Me.deckBox1.TabIndex = 0
        Me.deckBox1.TabStop = False
        Me.deckBox1.Text = "Decking Details"
        '
        'Chk_lost
        '
        Me.Chk_lost.AutoSize = True
        Me.Chk_lost.Location = New System.Drawing.Point(266, 138)
        Me.Chk_lost.Margin = New System.Windows.Forms.Padding(2)
        Me.Chk_lost.Name = "Chk_lost"
        Me.Chk_lost.Size = New System.Drawing.Size(95, 17)
        Me.Chk_lost.TabIndex = 24
        Me.Chk_lost.Text = "Lost Formwork"
        Me.Chk_lost.UseVisualStyleBackColor = True
        '
        'Combo_type
        '
        Me.Combo_type.AutoCompleteCustomSource.AddRange(New String() {"T-T-T Solid Type 1", "T-T-T Void Type 2", "T-D-T Solid Type 3", "T-D-T Void Type 4", "T-D-T All Void Type 5", "T-T-D Solid Type 6", "T-T-D T Void Type 7", "T-T-D All Type 8", "D-D-D PremierDek"})
        Me.Combo_type.FormattingEnabled = True
        Me.Combo_type.Items.AddRange(New Object() {"T-T-T Solid Type 1", "T-T-T Void Type 2", "T-D-T Solid Type 3", "T-D-T Void Type 4", "T-D-T All Void Type 5", "D-D-D PremierDek"})
        Me.Combo_type.Location = New System.Drawing.Point(154, 18)
        Me.Combo_type.Margin = New System.Windows.Forms.Padding(2)
        Me.Combo_type.Name = "Combo_type"
        Me.Combo_type.Size = New System.Drawing.Size(144, 21)
        Me.Combo_type.TabIndex = 23
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.Type1trim
        Me.PictureBox4.Location = New System.Drawing.Point(154, 65)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(224, 62)
        Me.PictureBox4.TabIndex = 22
        Me.PictureBox4.TabStop = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(152, 45)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(52, 13)
        Me.Label42.TabIndex = 21
        Me.Label42.Text = "Label42"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(11, 119)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(45, 13)
        Me.Label41.TabIndex = 16
        Me.Label41.Text = "Label41"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(12, 158)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(45, 13)
        Me.Label40.TabIndex = 15
        Me.Label40.Text = "Label40"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(12, 138)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(45, 13)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Label19"
        '
        'Text_band
        '
        Me.Text_band.Location = New System.Drawing.Point(272, 155)
        Me.Text_band.Name = "Text_band"
        Me.Text_band.Size = New System.Drawing.Size(19, 20)
        Me.Text_band.TabIndex = 11
        Me.Text_band.Text = "2"
        Me.Text_band.Visible = False
        Me.Text_band.WordWrap = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(241, 158)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "mm"
        Me.Label5.Visible = False
        '
        'Txt_space
        '
        Me.Txt_space.Location = New System.Drawing.Point(203, 155)
        Me.Txt_space.Name = "Txt_space"
        Me.Txt_space.Size = New System.Drawing.Size(32, 20)
        Me.Txt_space.TabIndex = 8
        Me.Txt_space.Text = "250"
        Me.Txt_space.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(151, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Spacing"
        Me.Label4.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Bottom Plate"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Web Plate"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Top Plate"
        '
        'txt_bpt
        '
        Me.txt_bpt.FormattingEnabled = True
        Me.txt_bpt.Items.AddRange(New Object() {"1.0", "0.75"})
        Me.txt_bpt.Location = New System.Drawing.Point(84, 90)
        Me.txt_bpt.Name = "txt_bpt"
        Me.txt_bpt.Size = New System.Drawing.Size(39, 21)
        Me.txt_bpt.TabIndex = 3
        Me.txt_bpt.Text = "1.0"
        '
        'txt_wpt
        '
        Me.txt_wpt.FormattingEnabled = True
        Me.txt_wpt.Items.AddRange(New Object() {"0.9", "0.7"})
        Me.txt_wpt.Location = New System.Drawing.Point(84, 66)
        Me.txt_wpt.Name = "txt_wpt"
        Me.txt_wpt.Size = New System.Drawing.Size(39, 21)
        Me.txt_wpt.TabIndex = 2
        Me.txt_wpt.Text = "0.7"
        '
        'txt_tpt
        '
        Me.txt_tpt.FormattingEnabled = True
        Me.txt_tpt.Items.AddRange(New Object() {"2.4", "1.9", "1.6"})
        Me.txt_tpt.Location = New System.Drawing.Point(84, 42)
        Me.txt_tpt.Name = "txt_tpt"
        Me.txt_tpt.Size = New System.Drawing.Size(39, 21)
        Me.txt_tpt.TabIndex = 1
        Me.txt_tpt.Text = "2.4"
        '
        'txt_turedek
        '
        Me.txt_turedek.FormattingEnabled = True
        Me.txt_turedek.Items.AddRange(New Object() {"Truedek90", "Truedek110", "Truedek140", "Truedek160", "Truedek170"})
        Me.txt_turedek.Location = New System.Drawing.Point(6, 19)
        Me.txt_turedek.Name = "txt_turedek"
        Me.txt_turedek.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt_turedek.Size = New System.Drawing.Size(117, 21)
        Me.txt_turedek.TabIndex = 0
        Me.txt_turedek.Text = "Truedek110"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Location = New System.Drawing.Point(3, 3)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(822, 24)
        Me.MenuStrip1.TabIndex = 11
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(828, 445)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Formwork Stage"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(18, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(806, 366)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.PictureBox2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(828, 445)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Composite "
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(15, 15)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(800, 372)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Picture_Results)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(828, 445)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Results"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Picture_Results
        '
        Me.Picture_Results.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture_Results.Location = New System.Drawing.Point(0, 0)
        Me.Picture_Results.Name = "Picture_Results"
        Me.Picture_Results.Size = New System.Drawing.Size(828, 445)
        Me.Picture_Results.TabIndex = 0
        Me.Picture_Results.TabStop = False
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(836, 24)
        Me.MenuStrip2.TabIndex = 1
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator1, Me.EXITToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(153, 6)
        '
        'EXITToolStripMenuItem
        '
        Me.EXITToolStripMenuItem.Name = "EXITToolStripMenuItem"
        Me.EXITToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.EXITToolStripMenuItem.Text = "Exit"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(836, 498)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(848, 492)
        Me.Name = "Form1"
        Me.Text = "TrueDeck"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GRPnegreo.ResumeLayout(False)
        Me.GRPnegreo.PerformLayout()
        Me.Grp_rght.ResumeLayout(False)
        Me.Grp_rght.PerformLayout()
        Me.Grp_left.ResumeLayout(False)
        Me.Grp_left.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.deckBox1.ResumeLayout(False)
        Me.deckBox1.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.Picture_Results, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents deckBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txt_bpt As System.Windows.Forms.ComboBox
    Friend WithEvents txt_wpt As System.Windows.Forms.ComboBox
    Friend WithEvents txt_tpt As System.Windows.Forms.ComboBox
    Friend WithEvents txt_turedek As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Txt_space As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_Span As System.Windows.Forms.TextBox
    Friend WithEvents Txt_slab_d As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Combo_fc As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Txt_Q As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Gs As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Qc As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Picture_Results As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Text_band As System.Windows.Forms.TextBox
    Friend WithEvents TXT_PRJNAME As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_N_reod As System.Windows.Forms.TextBox
    Friend WithEvents txt_P_reod As System.Windows.Forms.TextBox
    Friend WithEvents txt_N_l_reospc As System.Windows.Forms.TextBox
    Friend WithEvents TXT_P_reospc As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CMB_N_reo_l As System.Windows.Forms.ComboBox
    Friend WithEvents CMB_P_Reo As System.Windows.Forms.ComboBox
    Friend WithEvents RB_span_sim As System.Windows.Forms.RadioButton
    Friend WithEvents RB_span_ext As System.Windows.Forms.RadioButton
    Friend WithEvents RB_span_in As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Cmb_props As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txt_precamb As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents TXT_curtail_L As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cmb_tc As System.Windows.Forms.ComboBox
    Friend WithEvents CMB_TL As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Cmb_env As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Cmb_exp As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cmb_crctl As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TXT_curtail_R As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents CMB_N_reo_R As System.Windows.Forms.ComboBox
    Friend WithEvents txt_N_r_reospc As System.Windows.Forms.TextBox
    Friend WithEvents Grp_rght As System.Windows.Forms.GroupBox
    Friend WithEvents Grp_left As System.Windows.Forms.GroupBox
    Friend WithEvents GRPnegreo As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Combo_FLR As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Combo_type As System.Windows.Forms.ComboBox
    Friend WithEvents Chk_lost As System.Windows.Forms.CheckBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EXITToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_da As System.Windows.Forms.Label
    Friend WithEvents Label_Qa As System.Windows.Forms.Label
    Friend WithEvents Label_pre As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label

End Class
