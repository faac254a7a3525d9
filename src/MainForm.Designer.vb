<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Splitter4 As System.Windows.Forms.Splitter
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents TreeView3 As System.Windows.Forms.TreeView
    Friend WithEvents TabControl5 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage14 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox16 As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents ComboBox15 As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ComboBox13 As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents ComboBox14 As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TabPage15 As System.Windows.Forms.TabPage
    Friend WithEvents Splitter5 As System.Windows.Forms.Splitter
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents TreeView4 As System.Windows.Forms.TreeView
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl6 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage18 As System.Windows.Forms.TabPage
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox21 As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage19 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents ListView5 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage20 As System.Windows.Forms.TabPage
    Friend WithEvents Splitter7 As System.Windows.Forms.Splitter
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Button13 As Button
    Friend WithEvents ComboBox74 As ComboBox
    Friend WithEvents TextBox76 As TextBox
    Friend WithEvents Label122 As Label
    Friend WithEvents ComboBox35 As ComboBox
    Friend WithEvents Label121 As Label
    Friend WithEvents ComboBox37 As ComboBox
    Friend WithEvents Label120 As Label
    Friend WithEvents ComboBox38 As ComboBox
    Friend WithEvents Label119 As Label
    Friend WithEvents ComboBox39 As ComboBox
    Friend WithEvents Label118 As Label
    Friend WithEvents ComboBox40 As ComboBox
    Friend WithEvents Label117 As Label
    Friend WithEvents ComboBox41 As ComboBox
    Friend WithEvents Label116 As Label
    Friend WithEvents Button58 As Button
    Friend WithEvents ComboBox36 As ComboBox
    Friend WithEvents Label115 As Label
    Friend WithEvents Button59 As Button
    Friend WithEvents TextBox43 As TextBox
    Friend WithEvents Label114 As Label
    Friend WithEvents TextBox44 As TextBox
    Friend WithEvents Label113 As Label
    Friend WithEvents TextBox46 As TextBox
    Friend WithEvents Label112 As Label
    Friend WithEvents TextBox47 As TextBox
    Friend WithEvents Label111 As Label
    Friend WithEvents TextBox45 As TextBox
    Friend WithEvents Label110 As Label
    Friend WithEvents GroupBox21 As GroupBox
    Friend WithEvents CheckBox11 As CheckBox
    Friend WithEvents Button60 As Button
    Friend WithEvents Button61 As Button
    Friend WithEvents Button62 As Button
    Friend WithEvents ListView9 As ListView
    Friend WithEvents Button63 As Button
    Friend WithEvents ComboBox42 As ComboBox
    Friend WithEvents Label109 As Label
    Friend WithEvents ComboBox43 As ComboBox
    Friend WithEvents Label108 As Label
    Friend WithEvents GroupBox20 As GroupBox
    Friend WithEvents Button55 As Button
    Friend WithEvents ComboBox73 As ComboBox
    Friend WithEvents TextBox75 As TextBox
    Friend WithEvents Label107 As Label
    Friend WithEvents ComboBox34 As ComboBox
    Friend WithEvents Label106 As Label
    Friend WithEvents ComboBox28 As ComboBox
    Friend WithEvents Label105 As Label
    Friend WithEvents ComboBox29 As ComboBox
    Friend WithEvents Label104 As Label
    Friend WithEvents ComboBox30 As ComboBox
    Friend WithEvents Label103 As Label
    Friend WithEvents ComboBox31 As ComboBox
    Friend WithEvents Label102 As Label
    Friend WithEvents ComboBox32 As ComboBox
    Friend WithEvents Label101 As Label
    Friend WithEvents Button56 As Button
    Friend WithEvents ComboBox27 As ComboBox
    Friend WithEvents Label100 As Label
    Friend WithEvents Button57 As Button
    Friend WithEvents TextBox42 As TextBox
    Friend WithEvents Label99 As Label
    Friend WithEvents TextBox41 As TextBox
    Friend WithEvents Label98 As Label
    Friend WithEvents TextBox39 As TextBox
    Friend WithEvents Label97 As Label
    Friend WithEvents TextBox40 As TextBox
    Friend WithEvents Label96 As Label
    Friend WithEvents GroupBox18 As GroupBox
    Friend WithEvents CheckBox10 As CheckBox
    Friend WithEvents Button51 As Button
    Friend WithEvents Button52 As Button
    Friend WithEvents Button53 As Button
    Friend WithEvents ListView8 As ListView
    Friend WithEvents Button54 As Button
    Friend WithEvents ComboBox25 As ComboBox
    Friend WithEvents Label95 As Label
    Friend WithEvents ComboBox26 As ComboBox
    Friend WithEvents Label94 As Label
    Friend WithEvents GroupBox17 As GroupBox
    Friend WithEvents Button46 As Button
    Friend WithEvents ComboBox72 As ComboBox
    Friend WithEvents TextBox74 As TextBox
    Friend WithEvents Label93 As Label
    Friend WithEvents ComboBox33 As ComboBox
    Friend WithEvents Label92 As Label
    Friend WithEvents Button12 As Button
    Friend WithEvents ComboBox11 As ComboBox
    Friend WithEvents Label91 As Label
    Friend WithEvents Button45 As Button
    Friend WithEvents CheckBox8 As CheckBox
    Friend WithEvents TextBox38 As TextBox
    Friend WithEvents Label90 As Label
    Friend WithEvents TabPage16 As TabPage
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents ComboBox48 As ComboBox
    Friend WithEvents Button69 As Button
    Friend WithEvents Panel24 As Panel
    Friend WithEvents Button71 As Button
    Friend WithEvents ComboBox20 As ComboBox
    Friend WithEvents TextBox73 As TextBox
    Friend WithEvents TextBox52 As TextBox
    Friend WithEvents Label89 As Label
    Friend WithEvents TextBox53 As TextBox
    Friend WithEvents Label88 As Label
    Friend WithEvents TextBox54 As TextBox
    Friend WithEvents Label87 As Label
    Friend WithEvents Label86 As Label
    Friend WithEvents TextBox55 As TextBox
    Friend WithEvents Label85 As Label
    Friend WithEvents ComboBox44 As ComboBox
    Friend WithEvents Label84 As Label
    Friend WithEvents Button64 As Button
    Friend WithEvents Panel23 As Panel
    Friend WithEvents ListView10 As ListView
    Friend WithEvents Button66 As Button
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents Label83 As Label
    Friend WithEvents Label82 As Label
    Friend WithEvents Label81 As Label
    Friend WithEvents ComboBox45 As ComboBox
    Friend WithEvents Label79 As Label
    Friend WithEvents ComboBox46 As ComboBox
    Friend WithEvents Label63 As Label
    Friend WithEvents Button67 As Button
    Friend WithEvents ComboBox47 As ComboBox
    Friend WithEvents Label34 As Label
    Friend WithEvents Button68 As Button
    Friend WithEvents TextBox51 As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents TextBox50 As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents TextBox48 As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents TextBox49 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents ComboBox71 As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Button7 As Button
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TabPage26 As TabPage
    Friend WithEvents TabPage17 As TabPage
    Friend WithEvents TabPage13 As TabPage
    Friend WithEvents TabPage12 As TabPage
    Friend WithEvents TabPage11 As TabPage
    Friend WithEvents TabControl4 As TabControl
    Friend WithEvents Label6 As Label
    Friend WithEvents Button17 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents Button18 As Button
    Friend WithEvents Button19 As Button
    Friend WithEvents ListView1 As ListView
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents Button14 As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents Panel15 As Panel
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents Panel16 As Panel
    Friend WithEvents Button27 As Button
    Friend WithEvents Button16 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents txtDate As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents source3 As RadioButton
    Friend WithEvents source2 As RadioButton
    Friend WithEvents source1 As RadioButton
    Friend WithEvents Label4 As Label
    Friend WithEvents txtmaxnum As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtkw As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TabPage8 As TabPage
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TabControl2 As TabControl
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents status2 As ToolStripStatusLabel
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents 关于软件 As ToolStripMenuItem
    Friend WithEvents 官方网站 As ToolStripMenuItem
    Friend WithEvents 帮助ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 退出系统ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 常规挖掘ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 软件基本设置ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 系统ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ColumnHeader53 As ColumnHeader
    Friend WithEvents ColumnHeader54 As ColumnHeader
    Friend WithEvents ColumnHeader55 As ColumnHeader
    Friend WithEvents ColumnHeader56 As ColumnHeader
    Friend WithEvents ColumnHeader57 As ColumnHeader
    Friend WithEvents ColumnHeader58 As ColumnHeader
    Friend WithEvents ColumnHeader59 As ColumnHeader
    Friend WithEvents ColumnHeader60 As ColumnHeader
    Friend WithEvents ColumnHeader61 As ColumnHeader
    Friend WithEvents ColumnHeader62 As ColumnHeader
    Friend WithEvents ColumnHeader63 As ColumnHeader
    Friend WithEvents ColumnHeader64 As ColumnHeader
    Friend WithEvents ColumnHeader65 As ColumnHeader
    Friend WithEvents ColumnHeader66 As ColumnHeader
    Friend WithEvents ColumnHeader67 As ColumnHeader
    Friend WithEvents ColumnHeader68 As ColumnHeader
    Friend WithEvents ColumnHeader69 As ColumnHeader
    Friend WithEvents ColumnHeader70 As ColumnHeader
    Friend WithEvents ColumnHeader71 As ColumnHeader
    Friend WithEvents ColumnHeader72 As ColumnHeader
    Friend WithEvents ColumnHeader73 As ColumnHeader
    Friend WithEvents ColumnHeader74 As ColumnHeader
    Friend WithEvents ColumnHeader75 As ColumnHeader
    Friend WithEvents ColumnHeader76 As ColumnHeader
    Friend WithEvents ColumnHeader77 As ColumnHeader
    Friend WithEvents ColumnHeader78 As ColumnHeader
    Friend WithEvents ColumnHeader79 As ColumnHeader
    Friend WithEvents ColumnHeader80 As ColumnHeader
    Friend WithEvents ColumnHeader81 As ColumnHeader
    Friend WithEvents ColumnHeader82 As ColumnHeader
    Friend WithEvents ColumnHeader83 As ColumnHeader
    Friend WithEvents ColumnHeader84 As ColumnHeader
    Friend WithEvents ColumnHeader85 As ColumnHeader
    Friend WithEvents ColumnHeader86 As ColumnHeader
    Friend WithEvents ColumnHeader87 As ColumnHeader
    Friend WithEvents ColumnHeader88 As ColumnHeader
    Friend WithEvents ColumnHeader89 As ColumnHeader
    Friend WithEvents ColumnHeader90 As ColumnHeader
    Friend WithEvents ColumnHeader91 As ColumnHeader
    Friend WithEvents ColumnHeader92 As ColumnHeader
    Friend WithEvents ColumnHeader93 As ColumnHeader
    Friend WithEvents ColumnHeader94 As ColumnHeader
    Friend WithEvents ColumnHeader95 As ColumnHeader
    Friend WithEvents ColumnHeader96 As ColumnHeader
    Friend WithEvents ColumnHeader97 As ColumnHeader
    Friend WithEvents ColumnHeader98 As ColumnHeader
    Friend WithEvents ColumnHeader99 As ColumnHeader
    Friend WithEvents ColumnHeader100 As ColumnHeader
    Friend WithEvents ColumnHeader101 As ColumnHeader
    Friend WithEvents ColumnHeader102 As ColumnHeader
    Friend WithEvents ColumnHeader103 As ColumnHeader
    Friend WithEvents ColumnHeader104 As ColumnHeader
    Friend WithEvents ColumnHeader105 As ColumnHeader
    Friend WithEvents ColumnHeader106 As ColumnHeader

    '注意: 以下过程是 Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TreeNode1 As TreeNode = New TreeNode("智能采集")
        Dim TreeNode2 As TreeNode = New TreeNode("规则采集")
        Dim TreeNode3 As TreeNode = New TreeNode("采集数据管理")
        Dim TreeNode4 As TreeNode = New TreeNode("本地库批量")
        Dim TreeNode5 As TreeNode = New TreeNode("本地文本文件批量")
        Dim TreeNode6 As TreeNode = New TreeNode("Access数据库批量")
        Dim TreeNode7 As TreeNode = New TreeNode("SQLServer批量")
        Dim TreeNode8 As TreeNode = New TreeNode("MySql批量")
        Dim TreeNode9 As TreeNode = New TreeNode("发布至Access")
        Dim TreeNode10 As TreeNode = New TreeNode("发布至SQLserver")
        Dim TreeNode11 As TreeNode = New TreeNode("发布至MySQL")
        Me.MenuStrip1 = New MenuStrip
        Me.系统ToolStripMenuItem = New ToolStripMenuItem
        Me.软件基本设置ToolStripMenuItem = New ToolStripMenuItem
        Me.常规挖掘ToolStripMenuItem = New ToolStripMenuItem
        Me.退出系统ToolStripMenuItem = New ToolStripMenuItem
        Me.帮助ToolStripMenuItem = New ToolStripMenuItem
        Me.官方网站 = New ToolStripMenuItem
        Me.在线升级 = New ToolStripMenuItem
        Me.关于软件 = New ToolStripMenuItem
        Me.ToolStrip1 = New ToolStrip
        Me.ToolStripButton4 = New ToolStripButton
        Me.ToolStripButton5 = New ToolStripButton
        Me.StatusStrip1 = New StatusStrip
        Me.status1 = New ToolStripStatusLabel
        Me.status2 = New ToolStripStatusLabel
        Me.TabControl1 = New TabControl
        Me.TabPage1 = New TabPage
        Me.WebBrowser4 = New WebBrowser
        Me.TabPage2 = New TabPage
        Me.TabPage3 = New TabPage
        Me.TabPage4 = New TabPage
        Me.TabPage5 = New TabPage
        Me.TabControl2 = New TabControl
        Me.TabPage27 = New TabPage
        Me.TabPage28 = New TabPage
        Me.TabPage29 = New TabPage
        Me.GroupBox23 = New GroupBox
        Me.ListView12 = New ListView
        Me.ColumnHeader53 = New ColumnHeader
        Me.Button77 = New Button
        Me.Button78 = New Button
        Me.Button74 = New Button
        Me.GroupBox24 = New GroupBox
        Me.Panel27 = New Panel
        Me.Label140 = New Label
        Me.TextBox60 = New TextBox
        Me.txttitleid = New TextBox
        Me.oldtitle = New TextBox
        Me.CheckBox13 = New CheckBox
        Me.CheckBox14 = New CheckBox
        Me.Panel25 = New Panel
        Me.CheckBox17 = New CheckBox
        Me.ComboBox55 = New ComboBox
        Me.Button76 = New Button
        Me.Button79 = New Button
        Me.Button80 = New Button
        Me.Panel26 = New Panel
        Me.ListView13 = New ListView
        Me.ColumnHeader54 = New ColumnHeader
        Me.Button75 = New Button
        Me.Label132 = New Label
        Me.Label152 = New Label
        Me.ComboBox59 = New ComboBox
        Me.Button81 = New Button
        Me.Label151 = New Label
        Me.Panel29 = New Panel
        Me.Label145 = New Label
        Me.TextBox61 = New TextBox
        Me.Label148 = New Label
        Me.WebBrowser2 = New WebBrowser
        Me.Splitter8 = New Splitter
        Me.Panel28 = New Panel
        Me.Label149 = New Label
        Me.TextBox62 = New TextBox
        Me.Label150 = New Label
        Me.WebBrowser3 = New WebBrowser
        Me.GroupBox25 = New GroupBox
        Me.Label153 = New Label
        Me.ComboBox63 = New ComboBox
        Me.ListView14 = New ListView
        Me.ColumnHeader55 = New ColumnHeader
        Me.ColumnHeader56 = New ColumnHeader
        Me.ColumnHeader57 = New ColumnHeader
        Me.GroupBox27 = New GroupBox
        Me.Label155 = New Label
        Me.ComboBox64 = New ComboBox
        Me.Button89 = New Button
        Me.Button90 = New Button
        Me.Panel30 = New Panel
        Me.Button84 = New Button
        Me.Button83 = New Button
        Me.Button86 = New Button
        Me.Button87 = New Button
        Me.Button82 = New Button
        Me.GroupBox26 = New GroupBox
        Me.Label160 = New Label
        Me.TextBox65 = New TextBox
        Me.Label161 = New Label
        Me.TextBox66 = New TextBox
        Me.Label158 = New Label
        Me.ComboBox65 = New ComboBox
        Me.Button88 = New Button
        Me.Label154 = New Label
        Me.txtmykwsid = New TextBox
        Me.GroupBox28 = New GroupBox
        Me.ListView15 = New ListView
        Me.ColumnHeader58 = New ColumnHeader
        Me.ColumnHeader59 = New ColumnHeader
        Me.Panel31 = New Panel
        Me.Button97 = New Button
        Me.Button96 = New Button
        Me.Button95 = New Button
        Me.Button93 = New Button
        Me.GroupBox29 = New GroupBox
        Me.Label162 = New Label
        Me.TextBox63 = New TextBox
        Me.Label163 = New Label
        Me.TextBox64 = New TextBox
        Me.Button91 = New Button
        Me.Label157 = New Label
        Me.txtbadkwsid = New TextBox
        Me.oldbadkws = New TextBox
        Me.Panel1 = New Panel
        Me.TreeView1 = New TreeView
        Me.Label5 = New Label
        Me.TextBox1 = New TextBox
        Me.TabControl3 = New TabControl
        Me.TabPage6 = New TabPage
        Me.TabPage7 = New TabPage
        Me.TabPage8 = New TabPage
        Me.Panel7 = New Panel
        Me.GroupBox3 = New GroupBox
        Me.Label2 = New Label
        Me.txtkw = New TextBox
        Me.Label3 = New Label
        Me.txtmaxnum = New TextBox
        Me.Label4 = New Label
        Me.source1 = New RadioButton
        Me.source2 = New RadioButton
        Me.source3 = New RadioButton
        Me.Label7 = New Label
        Me.txtDate = New ComboBox
        Me.Label8 = New Label
        Me.txtclass = New ComboBox
        Me.Button1 = New Button
        Me.Label55 = New Label
        Me.txtkwsid = New TextBox
        Me.oldkw = New TextBox
        Me.GroupBox4 = New GroupBox
        Me.Label178 = New Label
        Me.NumericUpDown2 = New NumericUpDown
        Me.CheckBox1 = New CheckBox
        Me.CheckBox2 = New CheckBox
        Me.TextBox3 = New TextBox
        Me.Label15 = New Label
        Me.GroupBox5 = New GroupBox
        Me.TextBox57 = New TextBox
        Me.Panel6 = New Panel
        Me.GroupBox1 = New GroupBox
        Me.ListView22 = New ListView
        Me.ColumnHeader60 = New ColumnHeader
        Me.ColumnHeader61 = New ColumnHeader
        Me.ColumnHeader62 = New ColumnHeader
        Me.ColumnHeader63 = New ColumnHeader
        Me.ColumnHeader64 = New ColumnHeader
        Me.Button2 = New Button
        Me.Button3 = New Button
        Me.Button4 = New Button
        Me.Button5 = New Button
        Me.Button6 = New Button
        Me.Button99 = New Button
        Me.Panel18 = New Panel
        Me.GroupBox13 = New GroupBox
        Me.TabControl6 = New TabControl
        Me.TabPage18 = New TabPage
        Me.TabPage19 = New TabPage
        Me.TabPage20 = New TabPage
        Me.Label35 = New Label
        Me.TextBox8 = New TextBox
        Me.Label36 = New Label
        Me.ComboBox70 = New ComboBox
        Me.Label37 = New Label
        Me.ComboBox18 = New ComboBox
        Me.Label13 = New Label
        Me.NumericUpDown1 = New NumericUpDown
        Me.Label40 = New Label
        Me.ComboBox21 = New ComboBox
        Me.GroupBox11 = New GroupBox
        Me.ListView5 = New ListView
        Me.ColumnHeader65 = New ColumnHeader
        Me.ColumnHeader66 = New ColumnHeader
        Me.Button25 = New Button
        Me.Button26 = New Button
        Me.GroupBox15 = New GroupBox
        Me.Label41 = New Label
        Me.TextBox9 = New TextBox
        Me.Label42 = New Label
        Me.TextBox10 = New TextBox
        Me.CheckBox4 = New CheckBox
        Me.Label44 = New Label
        Me.TextBox12 = New TextBox
        Me.Label43 = New Label
        Me.TextBox11 = New TextBox
        Me.TabControl7 = New TabControl
        Me.TabPage21 = New TabPage
        Me.TabPage22 = New TabPage
        Me.TabPage23 = New TabPage
        Me.TabPage24 = New TabPage
        Me.TabPage25 = New TabPage
        Me.Label46 = New Label
        Me.TextBox15 = New TextBox
        Me.Label45 = New Label
        Me.TextBox13 = New TextBox
        Me.Label47 = New Label
        Me.TextBox16 = New TextBox
        Me.Label48 = New Label
        Me.TextBox17 = New TextBox
        Me.Label52 = New Label
        Me.TextBox21 = New TextBox
        Me.Label51 = New Label
        Me.TextBox20 = New TextBox
        Me.Label50 = New Label
        Me.TextBox19 = New TextBox
        Me.Label49 = New Label
        Me.TextBox18 = New TextBox
        Me.Label59 = New Label
        Me.TextBox27 = New TextBox
        Me.Label56 = New Label
        Me.TextBox26 = New TextBox
        Me.Label54 = New Label
        Me.ComboBox19 = New ComboBox
        Me.Label64 = New Label
        Me.TextBox31 = New TextBox
        Me.Label62 = New Label
        Me.TextBox30 = New TextBox
        Me.Label61 = New Label
        Me.TextBox29 = New TextBox
        Me.Label60 = New Label
        Me.TextBox28 = New TextBox
        Me.Label68 = New Label
        Me.TextBox35 = New TextBox
        Me.Label67 = New Label
        Me.TextBox34 = New TextBox
        Me.Label66 = New Label
        Me.TextBox33 = New TextBox
        Me.Label65 = New Label
        Me.TextBox32 = New TextBox
        Me.Button28 = New Button
        Me.Button29 = New Button
        Me.Label53 = New Label
        Me.txtruleid = New TextBox
        Me.GroupBox31 = New GroupBox
        Me.Label179 = New Label
        Me.NumericUpDown3 = New NumericUpDown
        Me.GroupBox10 = New GroupBox
        Me.TextBox22 = New TextBox
        Me.Splitter7 = New Splitter
        Me.Panel19 = New Panel
        Me.GroupBox14 = New GroupBox
        Me.ListView4 = New ListView
        Me.ColumnHeader67 = New ColumnHeader
        Me.ColumnHeader68 = New ColumnHeader
        Me.Button24 = New Button
        Me.Button23 = New Button
        Me.Button16 = New Button
        Me.Button27 = New Button
        Me.Button100 = New Button
        Me.Button20 = New Button
        Me.Panel16 = New Panel
        Me.GroupBox12 = New GroupBox
        Me.Label57 = New Label
        Me.TextBox2 = New TextBox
        Me.Label58 = New Label
        Me.TextBox14 = New TextBox
        Me.Label69 = New Label
        Me.TextBox23 = New TextBox
        Me.Label70 = New Label
        Me.TextBox25 = New TextBox
        Me.Label71 = New Label
        Me.TextBox24 = New TextBox
        Me.Label72 = New Label
        Me.Button36 = New Button
        Me.txtdocid = New TextBox
        Me.olddoctitle = New TextBox
        Me.WebBrowser1 = New WebBrowser
        Me.Panel15 = New Panel
        Me.Label9 = New Label
        Me.ComboBox17 = New ComboBox
        Me.Label24 = New Label
        Me.ComboBox2 = New ComboBox
        Me.Button14 = New Button
        Me.GroupBox9 = New GroupBox
        Me.ListView1 = New ListView
        Me.ColumnHeader69 = New ColumnHeader
        Me.ColumnHeader70 = New ColumnHeader
        Me.ColumnHeader71 = New ColumnHeader
        Me.ColumnHeader72 = New ColumnHeader
        Me.ColumnHeader73 = New ColumnHeader
        Me.ColumnHeader74 = New ColumnHeader
        Me.GroupBox16 = New GroupBox
        Me.Label73 = New Label
        Me.ComboBox1 = New ComboBox
        Me.Button38 = New Button
        Me.Button37 = New Button
        Me.Button19 = New Button
        Me.Button18 = New Button
        Me.Button15 = New Button
        Me.Button35 = New Button
        Me.Button17 = New Button
        Me.Panel9 = New Panel
        Me.TreeView3 = New TreeView
        Me.Label6 = New Label
        Me.TextBox4 = New TextBox
        Me.Splitter4 = New Splitter
        Me.TabControl4 = New TabControl
        Me.TabPage11 = New TabPage
        Me.TabPage12 = New TabPage
        Me.TabPage13 = New TabPage
        Me.TabPage17 = New TabPage
        Me.TabPage26 = New TabPage
        Me.Label10 = New Label
        Me.ComboBox4 = New ComboBox
        Me.Label76 = New Label
        Me.ComboBox10 = New ComboBox
        Me.Button7 = New Button
        Me.ListView2 = New ListView
        Me.ColumnHeader75 = New ColumnHeader
        Me.ColumnHeader76 = New ColumnHeader
        Me.ColumnHeader77 = New ColumnHeader
        Me.ColumnHeader78 = New ColumnHeader
        Me.ColumnHeader79 = New ColumnHeader
        Me.ColumnHeader80 = New ColumnHeader
        Me.Panel20 = New Panel
        Me.Button40 = New Button
        Me.Label19 = New Label
        Me.ComboBox5 = New ComboBox
        Me.Button8 = New Button
        Me.Label77 = New Label
        Me.TextBox37 = New TextBox
        Me.Button42 = New Button
        Me.ListView6 = New ListView
        Me.ColumnHeader81 = New ColumnHeader
        Me.ColumnHeader82 = New ColumnHeader
        Me.Panel22 = New Panel
        Me.Button43 = New Button
        Me.Label78 = New Label
        Me.ComboBox22 = New ComboBox
        Me.Button44 = New Button
        Me.GroupBox6 = New GroupBox
        Me.Label11 = New Label
        Me.TextBox5 = New TextBox
        Me.CheckBox7 = New CheckBox
        Me.TextBox36 = New TextBox
        Me.Button10 = New Button
        Me.Label21 = New Label
        Me.ComboBox7 = New ComboBox
        Me.Button11 = New Button
        Me.Label22 = New Label
        Me.ComboBox8 = New ComboBox
        Me.Label23 = New Label
        Me.ComboBox9 = New ComboBox
        Me.Label177 = New Label
        Me.ComboBox68 = New ComboBox
        Me.Label189 = New Label
        Me.TextBox72 = New TextBox
        Me.Label190 = New Label
        Me.Label176 = New Label
        Me.ComboBox71 = New ComboBox
        Me.Button39 = New Button
        Me.ListView3 = New ListView
        Me.ColumnHeader83 = New ColumnHeader
        Me.ColumnHeader84 = New ColumnHeader
        Me.Panel21 = New Panel
        Me.Button9 = New Button
        Me.Label20 = New Label
        Me.ComboBox6 = New ComboBox
        Me.Button41 = New Button
        Me.Label12 = New Label
        Me.TextBox49 = New TextBox
        Me.Label14 = New Label
        Me.TextBox48 = New TextBox
        Me.Label18 = New Label
        Me.TextBox50 = New TextBox
        Me.Label27 = New Label
        Me.TextBox51 = New TextBox
        Me.Button68 = New Button
        Me.Label34 = New Label
        Me.ComboBox47 = New ComboBox
        Me.Button67 = New Button
        Me.Label63 = New Label
        Me.ComboBox46 = New ComboBox
        Me.Label79 = New Label
        Me.ComboBox45 = New ComboBox
        Me.Label81 = New Label
        Me.ComboBox52 = New ComboBox
        Me.Label82 = New Label
        Me.TextBox69 = New TextBox
        Me.Label83 = New Label
        Me.ComboBox3 = New ComboBox
        Me.Button66 = New Button
        Me.ListView10 = New ListView
        Me.ColumnHeader85 = New ColumnHeader
        Me.ColumnHeader86 = New ColumnHeader
        Me.Panel23 = New Panel
        Me.Button64 = New Button
        Me.Label84 = New Label
        Me.ComboBox44 = New ComboBox
        Me.Button94 = New Button
        Me.Label85 = New Label
        Me.TextBox55 = New TextBox
        Me.Label86 = New Label
        Me.TextBox56 = New TextBox
        Me.Label87 = New Label
        Me.TextBox54 = New TextBox
        Me.Label88 = New Label
        Me.TextBox53 = New TextBox
        Me.Label89 = New Label
        Me.TextBox52 = New TextBox
        Me.Button73 = New Button
        Me.Label127 = New Label
        Me.ComboBox51 = New ComboBox
        Me.Button72 = New Button
        Me.Label126 = New Label
        Me.ComboBox50 = New ComboBox
        Me.Label125 = New Label
        Me.ComboBox49 = New ComboBox
        Me.Label124 = New Label
        Me.ComboBox53 = New ComboBox
        Me.Label128 = New Label
        Me.TextBox73 = New TextBox
        Me.Label129 = New Label
        Me.ComboBox20 = New ComboBox
        Me.Button71 = New Button
        Me.ListView11 = New ListView
        Me.ColumnHeader87 = New ColumnHeader
        Me.ColumnHeader88 = New ColumnHeader
        Me.Panel24 = New Panel
        Me.Button69 = New Button
        Me.Label130 = New Label
        Me.ComboBox48 = New ComboBox
        Me.Button98 = New Button
        Me.Panel12 = New Panel
        Me.TreeView4 = New TreeView
        Me.Label25 = New Label
        Me.TextBox6 = New TextBox
        Me.Splitter5 = New Splitter
        Me.TabControl5 = New TabControl
        Me.TabPage14 = New TabPage
        Me.TabPage15 = New TabPage
        Me.TabPage16 = New TabPage
        Me.GroupBox8 = New GroupBox
        Me.Label80 = New Label
        Me.ComboBox24 = New ComboBox
        Me.Label33 = New Label
        Me.ComboBox23 = New ComboBox
        Me.Button47 = New Button
        Me.ListView7 = New ListView
        Me.ColumnHeader89 = New ColumnHeader
        Me.ColumnHeader90 = New ColumnHeader
        Me.ColumnHeader91 = New ColumnHeader
        Me.ColumnHeader92 = New ColumnHeader
        Me.ColumnHeader93 = New ColumnHeader
        Me.ColumnHeader94 = New ColumnHeader
        Me.Button48 = New Button
        Me.Button49 = New Button
        Me.Button50 = New Button
        Me.CheckBox9 = New CheckBox
        Me.GroupBox7 = New GroupBox
        Me.Label90 = New Label
        Me.TextBox38 = New TextBox
        Me.CheckBox8 = New CheckBox
        Me.TextBox7 = New TextBox
        Me.Button45 = New Button
        Me.Label91 = New Label
        Me.ComboBox11 = New ComboBox
        Me.Button12 = New Button
        Me.Label30 = New Label
        Me.ComboBox14 = New ComboBox
        Me.Label29 = New Label
        Me.ComboBox13 = New ComboBox
        Me.Label32 = New Label
        Me.ComboBox16 = New ComboBox
        Me.Label28 = New Label
        Me.ComboBox12 = New ComboBox
        Me.Label31 = New Label
        Me.ComboBox15 = New ComboBox
        Me.Label92 = New Label
        Me.ComboBox33 = New ComboBox
        Me.Label93 = New Label
        Me.TextBox74 = New TextBox
        Me.ComboBox72 = New ComboBox
        Me.Button46 = New Button
        Me.GroupBox17 = New GroupBox
        Me.Label94 = New Label
        Me.ComboBox26 = New ComboBox
        Me.Label95 = New Label
        Me.ComboBox25 = New ComboBox
        Me.Button54 = New Button
        Me.ListView8 = New ListView
        Me.ColumnHeader95 = New ColumnHeader
        Me.ColumnHeader96 = New ColumnHeader
        Me.ColumnHeader97 = New ColumnHeader
        Me.ColumnHeader98 = New ColumnHeader
        Me.ColumnHeader99 = New ColumnHeader
        Me.ColumnHeader100 = New ColumnHeader
        Me.Button53 = New Button
        Me.Button52 = New Button
        Me.Button51 = New Button
        Me.CheckBox10 = New CheckBox
        Me.GroupBox18 = New GroupBox
        Me.Label96 = New Label
        Me.TextBox40 = New TextBox
        Me.Label97 = New Label
        Me.TextBox39 = New TextBox
        Me.Label98 = New Label
        Me.TextBox41 = New TextBox
        Me.Label99 = New Label
        Me.TextBox42 = New TextBox
        Me.Button57 = New Button
        Me.Label100 = New Label
        Me.ComboBox27 = New ComboBox
        Me.Button56 = New Button
        Me.Label101 = New Label
        Me.ComboBox32 = New ComboBox
        Me.Label102 = New Label
        Me.ComboBox31 = New ComboBox
        Me.Label103 = New Label
        Me.ComboBox30 = New ComboBox
        Me.Label104 = New Label
        Me.ComboBox29 = New ComboBox
        Me.Label105 = New Label
        Me.ComboBox28 = New ComboBox
        Me.Label106 = New Label
        Me.ComboBox34 = New ComboBox
        Me.Label107 = New Label
        Me.TextBox75 = New TextBox
        Me.ComboBox73 = New ComboBox
        Me.Button55 = New Button
        Me.GroupBox20 = New GroupBox
        Me.Label108 = New Label
        Me.ComboBox43 = New ComboBox
        Me.Label109 = New Label
        Me.ComboBox42 = New ComboBox
        Me.Button63 = New Button
        Me.ListView9 = New ListView
        Me.ColumnHeader101 = New ColumnHeader
        Me.ColumnHeader102 = New ColumnHeader
        Me.ColumnHeader103 = New ColumnHeader
        Me.ColumnHeader104 = New ColumnHeader
        Me.ColumnHeader105 = New ColumnHeader
        Me.ColumnHeader106 = New ColumnHeader
        Me.Button62 = New Button
        Me.Button61 = New Button
        Me.Button60 = New Button
        Me.CheckBox11 = New CheckBox
        Me.GroupBox21 = New GroupBox
        Me.Label110 = New Label
        Me.TextBox45 = New TextBox
        Me.Label111 = New Label
        Me.TextBox47 = New TextBox
        Me.Label112 = New Label
        Me.TextBox46 = New TextBox
        Me.Label113 = New Label
        Me.TextBox44 = New TextBox
        Me.Label114 = New Label
        Me.TextBox43 = New TextBox
        Me.Button59 = New Button
        Me.Label115 = New Label
        Me.ComboBox36 = New ComboBox
        Me.Button58 = New Button
        Me.Label116 = New Label
        Me.ComboBox41 = New ComboBox
        Me.Label117 = New Label
        Me.ComboBox40 = New ComboBox
        Me.Label118 = New Label
        Me.ComboBox39 = New ComboBox
        Me.Label119 = New Label
        Me.ComboBox38 = New ComboBox
        Me.Label120 = New Label
        Me.ComboBox37 = New ComboBox
        Me.Label121 = New Label
        Me.ComboBox35 = New ComboBox
        Me.Label122 = New Label
        Me.TextBox76 = New TextBox
        Me.ComboBox74 = New ComboBox
        Me.Button13 = New Button
        Me.Timer1 = New Timer(Me.components)
        Me.Timer2 = New Timer(Me.components)
        Me.FolderBrowserDialog1 = New FolderBrowserDialog
        Me.OpenFileDialog1 = New OpenFileDialog
        Me.SaveFileDialog1 = New SaveFileDialog
        Me.SuspendLayout()
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.系统ToolStripMenuItem, Me.帮助ToolStripMenuItem})
        Me.MenuStrip1.Location = New Point(0, 0)
        Me.MenuStrip1.Size = New Size(1000, 24)
        Me.系统ToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.软件基本设置ToolStripMenuItem, Me.常规挖掘ToolStripMenuItem, Me.退出系统ToolStripMenuItem})
        Me.系统ToolStripMenuItem.Text = "系统"
        Me.软件基本设置ToolStripMenuItem.Text = "软件基本设置"
        Me.常规挖掘ToolStripMenuItem.Text = "常规挖掘"
        Me.退出系统ToolStripMenuItem.Text = "退出系统"
        Me.帮助ToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.官方网站, Me.在线升级, Me.关于软件})
        Me.帮助ToolStripMenuItem.Text = "帮助"
        Me.官方网站.Text = "官方网站"
        Me.在线升级.Text = "在线升级"
        Me.关于软件.Text = "关于软件"
        Me.ToolStrip1.Items.AddRange(New ToolStripItem() {Me.ToolStripButton4, Me.ToolStripButton5})
        Me.ToolStrip1.Location = New Point(0, 24)
        Me.ToolStrip1.Size = New Size(1000, 25)
        Me.ToolStripButton4.Text = "关于软件"
        Me.ToolStripButton4.DisplayStyle = ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Text = "退出系统"
        Me.ToolStripButton5.DisplayStyle = ToolStripItemDisplayStyle.Text
        Me.StatusStrip1.Items.AddRange(New ToolStripItem() {Me.status1, Me.status2})
        Me.StatusStrip1.Location = New Point(0, 678)
        Me.StatusStrip1.Size = New Size(1000, 22)
        Me.status1.Text = "就绪"
        Me.status2.Text = ""
        Me.TabControl1.Controls.AddRange(New Control() {Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4, Me.TabPage5})
        Me.TabControl1.Dock = DockStyle.Fill
        Me.TabControl1.Location = New Point(0, 49)
        Me.TabControl1.Size = New Size(1000, 629)
        Me.TabPage1.Controls.AddRange(New Control() {Me.WebBrowser4})
        Me.TabPage1.Text = "官方网站"
        Me.WebBrowser4.Dock = DockStyle.Fill
        Me.TabPage2.Controls.AddRange(New Control() {Me.TabControl2})
        Me.TabPage2.Text = "伪原创"
        Me.TabPage3.Controls.AddRange(New Control() {Me.TabControl3, Me.Panel1})
        Me.TabPage3.Text = "采集"
        Me.TabPage4.Controls.AddRange(New Control() {Me.TabControl4, Me.Splitter4, Me.Panel9})
        Me.TabPage4.Text = "批量伪原创"
        Me.TabPage5.Controls.AddRange(New Control() {Me.TabControl5, Me.Splitter5, Me.Panel12})
        Me.TabPage5.Text = "发布"
        Me.TabControl2.Controls.AddRange(New Control() {Me.TabPage27, Me.TabPage28, Me.TabPage29})
        Me.TabControl2.Dock = DockStyle.Fill
        Me.TabPage27.Controls.AddRange(New Control() {Me.Panel28, Me.Splitter8, Me.Panel29, Me.GroupBox24, Me.GroupBox23})
        Me.TabPage27.Text = "伪原创方案"
        Me.TabPage28.Controls.AddRange(New Control() {Me.GroupBox26, Me.GroupBox25})
        Me.TabPage28.Text = "我的关键词"
        Me.TabPage29.Controls.AddRange(New Control() {Me.GroupBox29, Me.GroupBox28})
        Me.TabPage29.Text = "替换词库"
        Me.GroupBox23.Controls.AddRange(New Control() {Me.Button74, Me.Button78, Me.Button77, Me.ListView12})
        Me.GroupBox23.Dock = DockStyle.Left
        Me.GroupBox23.Location = New Point(0, 0)
        Me.GroupBox23.Size = New Size(240, 300)
        Me.GroupBox23.Text = "伪原创方案列表"
        Me.ListView12.CheckBoxes = True
        Me.ListView12.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader53})
        Me.ListView12.FullRowSelect = True
        Me.ListView12.HideSelection = False
        Me.ListView12.Location = New Point(10, 20)
        Me.ListView12.Size = New Size(220, 230)
        Me.ListView12.View = View.Details
        Me.ColumnHeader53.Text = "方案名称"
        Me.ColumnHeader53.Width = 200
        Me.Button77.Location = New Point(10, 260)
        Me.Button77.Size = New Size(60, 25)
        Me.Button77.Text = "删除"
        Me.Button78.Location = New Point(75, 260)
        Me.Button78.Size = New Size(60, 25)
        Me.Button78.Text = "全选"
        Me.Button74.Location = New Point(140, 260)
        Me.Button74.Size = New Size(60, 25)
        Me.Button74.Text = "编辑"
        Me.GroupBox24.Controls.AddRange(New Control() {Me.Label151, Me.Button81, Me.ComboBox59, Me.Label152, Me.Label132, Me.Button75, Me.Panel26, Me.Panel25, Me.CheckBox14, Me.CheckBox13, Me.Panel27})
        Me.GroupBox24.Dock = DockStyle.Top
        Me.GroupBox24.Location = New Point(0, 0)
        Me.GroupBox24.Size = New Size(700, 255)
        Me.GroupBox24.Text = "添加伪原创方案"
        Me.Panel27.Controls.AddRange(New Control() {Me.oldtitle, Me.txttitleid, Me.TextBox60, Me.Label140})
        Me.Panel27.Location = New Point(10, 18)
        Me.Panel27.Size = New Size(600, 30)
        Me.Label140.AutoSize = True
        Me.Label140.Location = New Point(0, 8)
        Me.Label140.Size = New Size(70, 12)
        Me.Label140.Text = "方案名称："
        Me.TextBox60.Location = New Point(75, 4)
        Me.TextBox60.Size = New Size(250, 21)
        Me.txttitleid.Location = New Point(340, 4)
        Me.txttitleid.Size = New Size(40, 21)
        Me.txttitleid.Visible = False
        Me.oldtitle.Location = New Point(390, 4)
        Me.oldtitle.Size = New Size(40, 21)
        Me.oldtitle.Visible = False
        Me.CheckBox13.Location = New Point(10, 55)
        Me.CheckBox13.Size = New Size(300, 16)
        Me.CheckBox13.Text = "替换内容中的替换词"
        Me.CheckBox14.Location = New Point(10, 78)
        Me.CheckBox14.Size = New Size(300, 16)
        Me.CheckBox14.Text = "同时替换标题中的替换词"
        Me.Panel25.Controls.AddRange(New Control() {Me.Button80, Me.Button79, Me.Button76, Me.ComboBox55, Me.CheckBox17})
        Me.Panel25.Location = New Point(10, 100)
        Me.Panel25.Size = New Size(330, 90)
        Me.CheckBox17.Location = New Point(0, 4)
        Me.CheckBox17.Size = New Size(300, 16)
        Me.CheckBox17.Text = "插入我的关键词链接"
        Me.ComboBox55.Enabled = False
        Me.ComboBox55.Location = New Point(0, 28)
        Me.ComboBox55.Size = New Size(160, 20)
        Me.Button76.Enabled = False
        Me.Button76.Location = New Point(170, 26)
        Me.Button76.Size = New Size(50, 25)
        Me.Button76.Text = "添加"
        Me.Button79.Enabled = False
        Me.Button79.Location = New Point(225, 26)
        Me.Button79.Size = New Size(50, 25)
        Me.Button79.Text = "移除"
        Me.Button80.Enabled = False
        Me.Button80.Location = New Point(280, 26)
        Me.Button80.Size = New Size(50, 25)
        Me.Button80.Text = "清空"
        Me.Panel26.Controls.AddRange(New Control() {Me.ListView13})
        Me.Panel26.Location = New Point(350, 100)
        Me.Panel26.Size = New Size(250, 90)
        Me.ListView13.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader54})
        Me.ListView13.FullRowSelect = True
        Me.ListView13.HideSelection = False
        Me.ListView13.Location = New Point(0, 0)
        Me.ListView13.Size = New Size(250, 90)
        Me.ListView13.View = View.Details
        Me.ColumnHeader54.Text = "关键词分类"
        Me.ColumnHeader54.Width = 200
        Me.Button75.Location = New Point(10, 200)
        Me.Button75.Size = New Size(90, 25)
        Me.Button75.Text = "确定添加"
        Me.Label132.AutoSize = True
        Me.Label132.Cursor = Cursors.Hand
        Me.Label132.ForeColor = Color.Blue
        Me.Label132.Location = New Point(110, 206)
        Me.Label132.Size = New Size(60, 12)
        Me.Label132.Text = "取消修改"
        Me.Label132.Visible = False
        Me.Label152.AutoSize = True
        Me.Label152.Location = New Point(10, 232)
        Me.Label152.Size = New Size(70, 12)
        Me.Label152.Text = "测试方案："
        Me.ComboBox59.Location = New Point(80, 228)
        Me.ComboBox59.Size = New Size(180, 20)
        Me.Button81.Location = New Point(270, 226)
        Me.Button81.Size = New Size(90, 25)
        Me.Button81.Text = "伪原创测试"
        Me.Label151.AutoSize = True
        Me.Label151.Location = New Point(370, 232)
        Me.Label151.Size = New Size(320, 12)
        Me.Label151.Text = "左边填入原文，点击伪原创测试查看右边的结果。"
        Me.Panel29.Controls.AddRange(New Control() {Me.WebBrowser2, Me.Label148, Me.TextBox61, Me.Label145})
        Me.Panel29.Dock = DockStyle.Left
        Me.Panel29.Location = New Point(0, 255)
        Me.Panel29.Size = New Size(330, 300)
        Me.Label145.AutoSize = True
        Me.Label145.Location = New Point(5, 8)
        Me.Label145.Size = New Size(60, 12)
        Me.Label145.Text = "原文标题："
        Me.TextBox61.Location = New Point(5, 25)
        Me.TextBox61.Size = New Size(320, 21)
        Me.Label148.AutoSize = True
        Me.Label148.Location = New Point(5, 52)
        Me.Label148.Size = New Size(60, 12)
        Me.Label148.Text = "原文内容："
        Me.WebBrowser2.Location = New Point(5, 75)
        Me.WebBrowser2.Size = New Size(320, 215)
        Me.Splitter8.Dock = DockStyle.Left
        Me.Panel28.Controls.AddRange(New Control() {Me.WebBrowser3, Me.Label150, Me.TextBox62, Me.Label149})
        Me.Panel28.Dock = DockStyle.Fill
        Me.Panel28.Location = New Point(0, 0)
        Me.Panel28.Size = New Size(330, 300)
        Me.Label149.AutoSize = True
        Me.Label149.Location = New Point(5, 8)
        Me.Label149.Size = New Size(80, 12)
        Me.Label149.Text = "伪原创标题："
        Me.TextBox62.Location = New Point(5, 25)
        Me.TextBox62.Size = New Size(320, 21)
        Me.Label150.AutoSize = True
        Me.Label150.Location = New Point(5, 52)
        Me.Label150.Size = New Size(80, 12)
        Me.Label150.Text = "伪原创内容："
        Me.WebBrowser3.Location = New Point(5, 75)
        Me.WebBrowser3.Size = New Size(320, 215)
        Me.GroupBox25.Controls.AddRange(New Control() {Me.Panel30, Me.GroupBox27, Me.ListView14, Me.ComboBox63, Me.Label153})
        Me.GroupBox25.Location = New Point(5, 5)
        Me.GroupBox25.Size = New Size(600, 520)
        Me.GroupBox25.Text = "我的关键词列表"
        Me.Label153.AutoSize = True
        Me.Label153.Location = New Point(10, 22)
        Me.Label153.Size = New Size(40, 12)
        Me.Label153.Text = "分类："
        Me.ComboBox63.Location = New Point(50, 18)
        Me.ComboBox63.Size = New Size(150, 20)
        Me.ListView14.CheckBoxes = True
        Me.ListView14.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader55, Me.ColumnHeader56, Me.ColumnHeader57})
        Me.ListView14.FullRowSelect = True
        Me.ListView14.HideSelection = False
        Me.ListView14.Location = New Point(10, 45)
        Me.ListView14.Size = New Size(580, 420)
        Me.ListView14.View = View.Details
        Me.ColumnHeader55.Text = "关键词"
        Me.ColumnHeader55.Width = 150
        Me.ColumnHeader56.Text = "链接地址"
        Me.ColumnHeader56.Width = 250
        Me.ColumnHeader57.Text = "分类"
        Me.ColumnHeader57.Width = 120
        Me.GroupBox27.Controls.AddRange(New Control() {Me.Button90, Me.Button89, Me.ComboBox64, Me.Label155})
        Me.GroupBox27.Location = New Point(10, 380)
        Me.GroupBox27.Size = New Size(300, 80)
        Me.GroupBox27.Text = "更改分类"
        Me.GroupBox27.Visible = False
        Me.Label155.AutoSize = True
        Me.Label155.Location = New Point(10, 25)
        Me.Label155.Size = New Size(60, 12)
        Me.Label155.Text = "新分类："
        Me.ComboBox64.Location = New Point(70, 21)
        Me.ComboBox64.Size = New Size(150, 20)
        Me.Button89.Location = New Point(70, 48)
        Me.Button89.Size = New Size(60, 25)
        Me.Button89.Text = "确定"
        Me.Button90.Location = New Point(140, 48)
        Me.Button90.Size = New Size(60, 25)
        Me.Button90.Text = "取消"
        Me.Panel30.Controls.AddRange(New Control() {Me.Button82, Me.Button87, Me.Button86, Me.Button83, Me.Button84})
        Me.Panel30.Location = New Point(10, 470)
        Me.Panel30.Size = New Size(580, 35)
        Me.Button84.Location = New Point(0, 5)
        Me.Button84.Size = New Size(60, 25)
        Me.Button84.Text = "全选"
        Me.Button83.Location = New Point(65, 5)
        Me.Button83.Size = New Size(60, 25)
        Me.Button83.Text = "删除"
        Me.Button86.Location = New Point(130, 5)
        Me.Button86.Size = New Size(70, 25)
        Me.Button86.Text = "更改分类"
        Me.Button87.Location = New Point(205, 5)
        Me.Button87.Size = New Size(60, 25)
        Me.Button87.Text = "导入"
        Me.Button82.Location = New Point(270, 5)
        Me.Button82.Size = New Size(60, 25)
        Me.Button82.Text = "导出"
        Me.GroupBox26.Controls.AddRange(New Control() {Me.txtmykwsid, Me.Label154, Me.Button88, Me.ComboBox65, Me.Label158, Me.TextBox66, Me.Label161, Me.TextBox65, Me.Label160})
        Me.GroupBox26.Location = New Point(615, 5)
        Me.GroupBox26.Size = New Size(330, 180)
        Me.GroupBox26.Text = "添加我的关键词"
        Me.Label160.AutoSize = True
        Me.Label160.Location = New Point(10, 28)
        Me.Label160.Size = New Size(70, 12)
        Me.Label160.Text = "关键词："
        Me.TextBox65.Location = New Point(80, 24)
        Me.TextBox65.Size = New Size(230, 21)
        Me.Label161.AutoSize = True
        Me.Label161.Location = New Point(10, 58)
        Me.Label161.Size = New Size(70, 12)
        Me.Label161.Text = "链接地址："
        Me.TextBox66.Location = New Point(80, 54)
        Me.TextBox66.Size = New Size(230, 21)
        Me.Label158.AutoSize = True
        Me.Label158.Location = New Point(10, 88)
        Me.Label158.Size = New Size(70, 12)
        Me.Label158.Text = "分类："
        Me.ComboBox65.Location = New Point(80, 84)
        Me.ComboBox65.Size = New Size(230, 20)
        Me.Button88.Location = New Point(80, 120)
        Me.Button88.Size = New Size(90, 25)
        Me.Button88.Text = "确定添加"
        Me.Label154.AutoSize = True
        Me.Label154.Cursor = Cursors.Hand
        Me.Label154.ForeColor = Color.Blue
        Me.Label154.Location = New Point(180, 126)
        Me.Label154.Size = New Size(60, 12)
        Me.Label154.Text = "取消修改"
        Me.Label154.Visible = False
        Me.txtmykwsid.Location = New Point(250, 120)
        Me.txtmykwsid.Size = New Size(40, 21)
        Me.txtmykwsid.Visible = False
        Me.GroupBox28.Controls.AddRange(New Control() {Me.Panel31, Me.ListView15})
        Me.GroupBox28.Location = New Point(5, 5)
        Me.GroupBox28.Size = New Size(600, 520)
        Me.GroupBox28.Text = "替换词列表"
        Me.ListView15.CheckBoxes = True
        Me.ListView15.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader58, Me.ColumnHeader59})
        Me.ListView15.FullRowSelect = True
        Me.ListView15.HideSelection = False
        Me.ListView15.Location = New Point(10, 20)
        Me.ListView15.Size = New Size(580, 440)
        Me.ListView15.View = View.Details
        Me.ColumnHeader58.Text = "原词"
        Me.ColumnHeader58.Width = 250
        Me.ColumnHeader59.Text = "替换为"
        Me.ColumnHeader59.Width = 250
        Me.Panel31.Controls.AddRange(New Control() {Me.Button93, Me.Button95, Me.Button96, Me.Button97})
        Me.Panel31.Location = New Point(10, 470)
        Me.Panel31.Size = New Size(580, 35)
        Me.Button97.Location = New Point(0, 5)
        Me.Button97.Size = New Size(60, 25)
        Me.Button97.Text = "全选"
        Me.Button96.Location = New Point(65, 5)
        Me.Button96.Size = New Size(60, 25)
        Me.Button96.Text = "删除"
        Me.Button95.Location = New Point(130, 5)
        Me.Button95.Size = New Size(60, 25)
        Me.Button95.Text = "导入"
        Me.Button93.Location = New Point(195, 5)
        Me.Button93.Size = New Size(60, 25)
        Me.Button93.Text = "导出"
        Me.GroupBox29.Controls.AddRange(New Control() {Me.oldbadkws, Me.txtbadkwsid, Me.Label157, Me.Button91, Me.TextBox64, Me.Label163, Me.TextBox63, Me.Label162})
        Me.GroupBox29.Location = New Point(615, 5)
        Me.GroupBox29.Size = New Size(330, 150)
        Me.GroupBox29.Text = "添加替换词"
        Me.Label162.AutoSize = True
        Me.Label162.Location = New Point(10, 28)
        Me.Label162.Size = New Size(60, 12)
        Me.Label162.Text = "原词："
        Me.TextBox63.Location = New Point(70, 24)
        Me.TextBox63.Size = New Size(240, 21)
        Me.Label163.AutoSize = True
        Me.Label163.Location = New Point(10, 58)
        Me.Label163.Size = New Size(60, 12)
        Me.Label163.Text = "替换为："
        Me.TextBox64.Location = New Point(70, 54)
        Me.TextBox64.Size = New Size(240, 21)
        Me.Button91.Location = New Point(70, 90)
        Me.Button91.Size = New Size(90, 25)
        Me.Button91.Text = "确定添加"
        Me.Label157.AutoSize = True
        Me.Label157.Cursor = Cursors.Hand
        Me.Label157.ForeColor = Color.Blue
        Me.Label157.Location = New Point(170, 96)
        Me.Label157.Size = New Size(60, 12)
        Me.Label157.Text = "取消修改"
        Me.Label157.Visible = False
        Me.txtbadkwsid.Location = New Point(240, 90)
        Me.txtbadkwsid.Size = New Size(40, 21)
        Me.txtbadkwsid.Visible = False
        Me.oldbadkws.Location = New Point(285, 90)
        Me.oldbadkws.Size = New Size(40, 21)
        Me.oldbadkws.Visible = False
        Me.Panel1.Controls.AddRange(New Control() {Me.TextBox1, Me.Label5, Me.TreeView1})
        Me.Panel1.Dock = DockStyle.Left
        Me.Panel1.Location = New Point(0, 0)
        Me.Panel1.Size = New Size(200, 600)
        Me.TreeView1.Dock = DockStyle.Top
        Me.TreeView1.Location = New Point(0, 0)
        Me.TreeView1.Nodes.AddRange(New TreeNode() {TreeNode1, TreeNode2, TreeNode3})
        Me.TreeView1.Size = New Size(200, 120)
        Me.Label5.AutoSize = True
        Me.Label5.Dock = DockStyle.Top
        Me.Label5.Location = New Point(0, 120)
        Me.Label5.Size = New Size(200, 20)
        Me.Label5.Text = "智能采集-功能介绍"
        Me.TextBox1.Dock = DockStyle.Fill
        Me.TextBox1.Location = New Point(0, 140)
        Me.TextBox1.Multiline = True
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = ScrollBars.Vertical
        Me.TextBox1.Size = New Size(200, 400)
        Me.TabControl3.Controls.AddRange(New Control() {Me.TabPage6, Me.TabPage7, Me.TabPage8})
        Me.TabControl3.Dock = DockStyle.Fill
        Me.TabPage6.Controls.AddRange(New Control() {Me.Panel6, Me.Panel7})
        Me.TabPage6.Text = "智能采集"
        Me.TabPage7.Controls.AddRange(New Control() {Me.Panel19, Me.Splitter7, Me.Panel18})
        Me.TabPage7.Text = "规则采集"
        Me.TabPage8.Controls.AddRange(New Control() {Me.Panel15, Me.Panel16})
        Me.TabPage8.Text = "采集数据管理"
        Me.Panel7.Controls.AddRange(New Control() {Me.GroupBox5, Me.GroupBox4, Me.GroupBox3})
        Me.Panel7.Dock = DockStyle.Right
        Me.Panel7.Location = New Point(0, 0)
        Me.Panel7.Size = New Size(340, 560)
        Me.GroupBox3.Controls.AddRange(New Control() {Me.oldkw, Me.txtkwsid, Me.Label55, Me.Button1, Me.txtclass, Me.Label8, Me.txtDate, Me.Label7, Me.source3, Me.source2, Me.source1, Me.Label4, Me.txtmaxnum, Me.Label3, Me.txtkw, Me.Label2})
        Me.GroupBox3.Location = New Point(5, 5)
        Me.GroupBox3.Size = New Size(330, 240)
        Me.GroupBox3.Text = "添加采集关键词"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New Point(10, 25)
        Me.Label2.Size = New Size(70, 12)
        Me.Label2.Text = "关键词："
        Me.txtkw.Location = New Point(80, 21)
        Me.txtkw.Size = New Size(230, 21)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New Point(10, 55)
        Me.Label3.Size = New Size(70, 12)
        Me.Label3.Text = "采集数量："
        Me.txtmaxnum.Location = New Point(80, 51)
        Me.txtmaxnum.Size = New Size(80, 21)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New Point(10, 85)
        Me.Label4.Size = New Size(70, 12)
        Me.Label4.Text = "文章来源："
        Me.source1.Location = New Point(80, 82)
        Me.source1.Size = New Size(55, 16)
        Me.source1.Text = "新闻"
        Me.source1.Checked = True
        Me.source1.TabStop = True
        Me.source2.Location = New Point(140, 82)
        Me.source2.Size = New Size(55, 16)
        Me.source2.Text = "博客"
        Me.source3.Location = New Point(200, 82)
        Me.source3.Size = New Size(55, 16)
        Me.source3.Text = "问答"
        Me.Label7.AutoSize = True
        Me.Label7.Location = New Point(10, 115)
        Me.Label7.Size = New Size(70, 12)
        Me.Label7.Text = "时间范围："
        Me.txtDate.Items.AddRange(New Object() {"一天内", "一周内", "一个月内", "不限"})
        Me.txtDate.Location = New Point(80, 111)
        Me.txtDate.Size = New Size(120, 20)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New Point(10, 145)
        Me.Label8.Size = New Size(70, 12)
        Me.Label8.Text = "保存分类："
        Me.txtclass.Location = New Point(80, 141)
        Me.txtclass.Size = New Size(160, 20)
        Me.Button1.Location = New Point(80, 180)
        Me.Button1.Size = New Size(90, 25)
        Me.Button1.Text = "确定添加"
        Me.Label55.AutoSize = True
        Me.Label55.Cursor = Cursors.Hand
        Me.Label55.ForeColor = Color.Blue
        Me.Label55.Location = New Point(180, 186)
        Me.Label55.Size = New Size(60, 12)
        Me.Label55.Text = "取消修改"
        Me.Label55.Visible = False
        Me.txtkwsid.Location = New Point(250, 180)
        Me.txtkwsid.Size = New Size(30, 21)
        Me.txtkwsid.Visible = False
        Me.oldkw.Location = New Point(285, 180)
        Me.oldkw.Size = New Size(30, 21)
        Me.oldkw.Visible = False
        Me.GroupBox4.Controls.AddRange(New Control() {Me.Label15, Me.TextBox3, Me.CheckBox2, Me.CheckBox1, Me.NumericUpDown2, Me.Label178})
        Me.GroupBox4.Location = New Point(5, 250)
        Me.GroupBox4.Size = New Size(330, 180)
        Me.GroupBox4.Text = "采集设置"
        Me.Label178.AutoSize = True
        Me.Label178.Location = New Point(10, 25)
        Me.Label178.Size = New Size(60, 12)
        Me.Label178.Text = "线程数："
        Me.NumericUpDown2.Location = New Point(80, 21)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown2.Size = New Size(60, 21)
        Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.CheckBox1.Location = New Point(10, 55)
        Me.CheckBox1.Size = New Size(300, 16)
        Me.CheckBox1.Text = "文章标题必须包含关键词"
        Me.CheckBox2.Location = New Point(10, 85)
        Me.CheckBox2.Size = New Size(110, 16)
        Me.CheckBox2.Text = "文章内容大于"
        Me.TextBox3.Location = New Point(120, 82)
        Me.TextBox3.Size = New Size(60, 21)
        Me.TextBox3.Text = "100"
        Me.Label15.AutoSize = True
        Me.Label15.Location = New Point(185, 86)
        Me.Label15.Size = New Size(40, 12)
        Me.Label15.Text = "个字"
        Me.GroupBox5.Controls.AddRange(New Control() {Me.TextBox57})
        Me.GroupBox5.Location = New Point(5, 435)
        Me.GroupBox5.Size = New Size(330, 120)
        Me.GroupBox5.Text = "使用说明"
        Me.TextBox57.Location = New Point(10, 20)
        Me.TextBox57.Multiline = True
        Me.TextBox57.ReadOnly = True
        Me.TextBox57.ScrollBars = ScrollBars.Vertical
        Me.TextBox57.Size = New Size(310, 90)
        Me.TextBox57.Text = "勾选要采集的关键词，设置好线程数和过滤条件后点击开始采集；采集到的文章保存到本地库对应的分类中。"
        Me.Panel6.Controls.AddRange(New Control() {Me.GroupBox1})
        Me.Panel6.Dock = DockStyle.Fill
        Me.GroupBox1.Controls.AddRange(New Control() {Me.Button99, Me.Button6, Me.Button5, Me.Button4, Me.Button3, Me.Button2, Me.ListView22})
        Me.GroupBox1.Location = New Point(5, 5)
        Me.GroupBox1.Size = New Size(600, 480)
        Me.GroupBox1.Text = "采集关键词列表"
        Me.ListView22.CheckBoxes = True
        Me.ListView22.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader60, Me.ColumnHeader61, Me.ColumnHeader62, Me.ColumnHeader63, Me.ColumnHeader64})
        Me.ListView22.FullRowSelect = True
        Me.ListView22.HideSelection = False
        Me.ListView22.Location = New Point(10, 20)
        Me.ListView22.Size = New Size(580, 410)
        Me.ListView22.View = View.Details
        Me.ColumnHeader60.Text = "关键词"
        Me.ColumnHeader60.Width = 150
        Me.ColumnHeader61.Text = "来源"
        Me.ColumnHeader61.Width = 60
        Me.ColumnHeader62.Text = "采集数量"
        Me.ColumnHeader62.Width = 70
        Me.ColumnHeader63.Text = "时间范围"
        Me.ColumnHeader63.Width = 80
        Me.ColumnHeader64.Text = "保存分类"
        Me.ColumnHeader64.Width = 120
        Me.Button2.Location = New Point(10, 440)
        Me.Button2.Size = New Size(60, 25)
        Me.Button2.Text = "全选"
        Me.Button3.Location = New Point(75, 440)
        Me.Button3.Size = New Size(60, 25)
        Me.Button3.Text = "删除"
        Me.Button4.Location = New Point(140, 440)
        Me.Button4.Size = New Size(60, 25)
        Me.Button4.Visible = False
        Me.Button5.Location = New Point(205, 440)
        Me.Button5.Size = New Size(60, 25)
        Me.Button5.Visible = False
        Me.Button6.Location = New Point(270, 440)
        Me.Button6.Size = New Size(80, 25)
        Me.Button6.Text = "开始采集"
        Me.Button99.Enabled = False
        Me.Button99.Location = New Point(355, 440)
        Me.Button99.Size = New Size(80, 25)
        Me.Button99.Text = "停止采集"
        Me.Panel18.Controls.AddRange(New Control() {Me.GroupBox10, Me.GroupBox31, Me.GroupBox13})
        Me.Panel18.Dock = DockStyle.Right
        Me.Panel18.Location = New Point(0, 0)
        Me.Panel18.Size = New Size(400, 560)
        Me.GroupBox13.Controls.AddRange(New Control() {Me.txtruleid, Me.Label53, Me.Button29, Me.Button28, Me.TabControl6})
        Me.GroupBox13.Location = New Point(5, 5)
        Me.GroupBox13.Size = New Size(420, 335)
        Me.GroupBox13.Text = "添加采集规则"
        Me.TabControl6.Controls.AddRange(New Control() {Me.TabPage18, Me.TabPage19, Me.TabPage20})
        Me.TabControl6.Location = New Point(5, 20)
        Me.TabControl6.Size = New Size(410, 270)
        Me.TabPage18.Controls.AddRange(New Control() {Me.ComboBox21, Me.Label40, Me.NumericUpDown1, Me.Label13, Me.ComboBox18, Me.Label37, Me.ComboBox70, Me.Label36, Me.TextBox8, Me.Label35})
        Me.TabPage18.Text = "基本设置"
        Me.TabPage19.Controls.AddRange(New Control() {Me.GroupBox15, Me.GroupBox11})
        Me.TabPage19.Text = "列表页设置"
        Me.TabPage20.Controls.AddRange(New Control() {Me.TabControl7})
        Me.TabPage20.Text = "内容页设置"
        Me.Label35.AutoSize = True
        Me.Label35.Location = New Point(10, 15)
        Me.Label35.Size = New Size(100, 12)
        Me.Label35.Text = "规则名称："
        Me.TextBox8.Location = New Point(110, 11)
        Me.TextBox8.Size = New Size(250, 21)
        Me.Label36.AutoSize = True
        Me.Label36.Location = New Point(10, 45)
        Me.Label36.Size = New Size(100, 12)
        Me.Label36.Text = "列表页编码："
        Me.ComboBox70.Items.AddRange(New Object() {"gb2312", "utf-8"})
        Me.ComboBox70.Location = New Point(110, 41)
        Me.ComboBox70.Size = New Size(120, 20)
        Me.ComboBox70.Text = "gb2312"
        Me.Label37.AutoSize = True
        Me.Label37.Location = New Point(10, 75)
        Me.Label37.Size = New Size(100, 12)
        Me.Label37.Text = "内容页编码："
        Me.ComboBox18.Items.AddRange(New Object() {"gb2312", "utf-8"})
        Me.ComboBox18.Location = New Point(110, 71)
        Me.ComboBox18.Size = New Size(120, 20)
        Me.ComboBox18.Text = "gb2312"
        Me.Label13.AutoSize = True
        Me.Label13.Location = New Point(10, 105)
        Me.Label13.Size = New Size(100, 12)
        Me.Label13.Text = "采集间隔(毫秒)："
        Me.NumericUpDown1.Location = New Point(110, 101)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumericUpDown1.Size = New Size(80, 21)
        Me.NumericUpDown1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.Label40.AutoSize = True
        Me.Label40.Location = New Point(10, 135)
        Me.Label40.Size = New Size(100, 12)
        Me.Label40.Text = "保存分类："
        Me.ComboBox21.Location = New Point(110, 131)
        Me.ComboBox21.Size = New Size(160, 20)
        Me.GroupBox11.Controls.AddRange(New Control() {Me.Button26, Me.Button25, Me.ListView5})
        Me.GroupBox11.Location = New Point(5, 3)
        Me.GroupBox11.Size = New Size(390, 120)
        Me.GroupBox11.Text = "文章列表页网址"
        Me.ListView5.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader65, Me.ColumnHeader66})
        Me.ListView5.FullRowSelect = True
        Me.ListView5.HideSelection = False
        Me.ListView5.Location = New Point(10, 18)
        Me.ListView5.Size = New Size(290, 95)
        Me.ListView5.View = View.Details
        Me.ColumnHeader65.Text = "网址"
        Me.ColumnHeader65.Width = 220
        Me.ColumnHeader66.Text = "类型"
        Me.ColumnHeader66.Width = 50
        Me.Button25.Location = New Point(310, 20)
        Me.Button25.Size = New Size(70, 25)
        Me.Button25.Text = "编辑网址"
        Me.Button26.Location = New Point(310, 50)
        Me.Button26.Size = New Size(70, 25)
        Me.Button26.Text = "删除网址"
        Me.GroupBox15.Controls.AddRange(New Control() {Me.TextBox11, Me.Label43, Me.TextBox12, Me.Label44, Me.CheckBox4, Me.TextBox10, Me.Label42, Me.TextBox9, Me.Label41})
        Me.GroupBox15.Location = New Point(5, 125)
        Me.GroupBox15.Size = New Size(390, 115)
        Me.GroupBox15.Text = "内容页网址规则"
        Me.Label41.AutoSize = True
        Me.Label41.Location = New Point(10, 22)
        Me.Label41.Size = New Size(60, 12)
        Me.Label41.Text = "开始字符："
        Me.TextBox9.Location = New Point(70, 18)
        Me.TextBox9.Size = New Size(120, 21)
        Me.Label42.AutoSize = True
        Me.Label42.Location = New Point(200, 22)
        Me.Label42.Size = New Size(60, 12)
        Me.Label42.Text = "结束字符："
        Me.TextBox10.Location = New Point(260, 18)
        Me.TextBox10.Size = New Size(120, 21)
        Me.CheckBox4.Location = New Point(10, 50)
        Me.CheckBox4.Size = New Size(300, 16)
        Me.CheckBox4.Text = "先截取内容网址所在的区块"
        Me.Label44.AutoSize = True
        Me.Label44.Location = New Point(10, 80)
        Me.Label44.Size = New Size(60, 12)
        Me.Label44.Text = "区块开始："
        Me.TextBox12.Enabled = False
        Me.TextBox12.Location = New Point(70, 76)
        Me.TextBox12.Size = New Size(120, 21)
        Me.Label43.AutoSize = True
        Me.Label43.Location = New Point(200, 80)
        Me.Label43.Size = New Size(60, 12)
        Me.Label43.Text = "区块结束："
        Me.TextBox11.Enabled = False
        Me.TextBox11.Location = New Point(260, 76)
        Me.TextBox11.Size = New Size(120, 21)
        Me.TabControl7.Controls.AddRange(New Control() {Me.TabPage21, Me.TabPage22, Me.TabPage23, Me.TabPage24, Me.TabPage25})
        Me.TabControl7.Location = New Point(5, 5)
        Me.TabControl7.Size = New Size(390, 235)
        Me.TabPage21.Controls.AddRange(New Control() {Me.TextBox17, Me.Label48, Me.TextBox16, Me.Label47, Me.TextBox13, Me.Label45, Me.TextBox15, Me.Label46})
        Me.TabPage21.Text = "标题"
        Me.TabPage22.Controls.AddRange(New Control() {Me.TextBox18, Me.Label49, Me.TextBox19, Me.Label50, Me.TextBox20, Me.Label51, Me.TextBox21, Me.Label52})
        Me.TabPage22.Text = "内容"
        Me.TabPage23.Controls.AddRange(New Control() {Me.ComboBox19, Me.Label54, Me.TextBox26, Me.Label56, Me.TextBox27, Me.Label59})
        Me.TabPage23.Text = "时间"
        Me.TabPage24.Controls.AddRange(New Control() {Me.TextBox28, Me.Label60, Me.TextBox29, Me.Label61, Me.TextBox30, Me.Label62, Me.TextBox31, Me.Label64})
        Me.TabPage24.Text = "来源"
        Me.TabPage25.Controls.AddRange(New Control() {Me.TextBox32, Me.Label65, Me.TextBox33, Me.Label66, Me.TextBox34, Me.Label67, Me.TextBox35, Me.Label68})
        Me.TabPage25.Text = "作者"
        Me.Label46.AutoSize = True
        Me.Label46.Location = New Point(10, 15)
        Me.Label46.Size = New Size(80, 12)
        Me.Label46.Text = "开始字符："
        Me.TextBox15.Location = New Point(90, 11)
        Me.TextBox15.Size = New Size(270, 21)
        Me.Label45.AutoSize = True
        Me.Label45.Location = New Point(10, 45)
        Me.Label45.Size = New Size(80, 12)
        Me.Label45.Text = "结束字符："
        Me.TextBox13.Location = New Point(90, 41)
        Me.TextBox13.Size = New Size(270, 21)
        Me.Label47.AutoSize = True
        Me.Label47.Location = New Point(10, 75)
        Me.Label47.Size = New Size(80, 12)
        Me.Label47.Text = "必须包含："
        Me.TextBox16.Location = New Point(90, 71)
        Me.TextBox16.Size = New Size(270, 21)
        Me.Label48.AutoSize = True
        Me.Label48.Location = New Point(10, 105)
        Me.Label48.Size = New Size(80, 12)
        Me.Label48.Text = "不得包含："
        Me.TextBox17.Location = New Point(90, 101)
        Me.TextBox17.Size = New Size(270, 21)
        Me.Label52.AutoSize = True
        Me.Label52.Location = New Point(10, 15)
        Me.Label52.Size = New Size(80, 12)
        Me.Label52.Text = "开始字符："
        Me.TextBox21.Location = New Point(90, 11)
        Me.TextBox21.Size = New Size(270, 21)
        Me.Label51.AutoSize = True
        Me.Label51.Location = New Point(10, 45)
        Me.Label51.Size = New Size(80, 12)
        Me.Label51.Text = "结束字符："
        Me.TextBox20.Location = New Point(90, 41)
        Me.TextBox20.Size = New Size(270, 21)
        Me.Label50.AutoSize = True
        Me.Label50.Location = New Point(10, 75)
        Me.Label50.Size = New Size(80, 12)
        Me.Label50.Text = "必须包含："
        Me.TextBox19.Location = New Point(90, 71)
        Me.TextBox19.Size = New Size(270, 21)
        Me.Label49.AutoSize = True
        Me.Label49.Location = New Point(10, 105)
        Me.Label49.Size = New Size(80, 12)
        Me.Label49.Text = "不得包含："
        Me.TextBox18.Location = New Point(90, 101)
        Me.TextBox18.Size = New Size(270, 21)
        Me.Label59.AutoSize = True
        Me.Label59.Location = New Point(10, 15)
        Me.Label59.Size = New Size(80, 12)
        Me.Label59.Text = "开始字符："
        Me.TextBox27.Location = New Point(90, 11)
        Me.TextBox27.Size = New Size(270, 21)
        Me.Label56.AutoSize = True
        Me.Label56.Location = New Point(10, 45)
        Me.Label56.Size = New Size(80, 12)
        Me.Label56.Text = "结束字符："
        Me.TextBox26.Location = New Point(90, 41)
        Me.TextBox26.Size = New Size(270, 21)
        Me.Label54.AutoSize = True
        Me.Label54.Location = New Point(10, 75)
        Me.Label54.Size = New Size(80, 12)
        Me.Label54.Text = "时间要求："
        Me.ComboBox19.Items.AddRange(New Object() {"不限制", "必须有时间"})
        Me.ComboBox19.Location = New Point(90, 71)
        Me.ComboBox19.Size = New Size(150, 20)
        Me.Label64.AutoSize = True
        Me.Label64.Location = New Point(10, 15)
        Me.Label64.Size = New Size(80, 12)
        Me.Label64.Text = "开始字符："
        Me.TextBox31.Location = New Point(90, 11)
        Me.TextBox31.Size = New Size(270, 21)
        Me.Label62.AutoSize = True
        Me.Label62.Location = New Point(10, 45)
        Me.Label62.Size = New Size(80, 12)
        Me.Label62.Text = "结束字符："
        Me.TextBox30.Location = New Point(90, 41)
        Me.TextBox30.Size = New Size(270, 21)
        Me.Label61.AutoSize = True
        Me.Label61.Location = New Point(10, 75)
        Me.Label61.Size = New Size(80, 12)
        Me.Label61.Text = "必须包含："
        Me.TextBox29.Location = New Point(90, 71)
        Me.TextBox29.Size = New Size(270, 21)
        Me.Label60.AutoSize = True
        Me.Label60.Location = New Point(10, 105)
        Me.Label60.Size = New Size(80, 12)
        Me.Label60.Text = "不得包含："
        Me.TextBox28.Location = New Point(90, 101)
        Me.TextBox28.Size = New Size(270, 21)
        Me.Label68.AutoSize = True
        Me.Label68.Location = New Point(10, 15)
        Me.Label68.Size = New Size(80, 12)
        Me.Label68.Text = "开始字符："
        Me.TextBox35.Location = New Point(90, 11)
        Me.TextBox35.Size = New Size(270, 21)
        Me.Label67.AutoSize = True
        Me.Label67.Location = New Point(10, 45)
        Me.Label67.Size = New Size(80, 12)
        Me.Label67.Text = "结束字符："
        Me.TextBox34.Location = New Point(90, 41)
        Me.TextBox34.Size = New Size(270, 21)
        Me.Label66.AutoSize = True
        Me.Label66.Location = New Point(10, 75)
        Me.Label66.Size = New Size(80, 12)
        Me.Label66.Text = "必须包含："
        Me.TextBox33.Location = New Point(90, 71)
        Me.TextBox33.Size = New Size(270, 21)
        Me.Label65.AutoSize = True
        Me.Label65.Location = New Point(10, 105)
        Me.Label65.Size = New Size(80, 12)
        Me.Label65.Text = "不得包含："
        Me.TextBox32.Location = New Point(90, 101)
        Me.TextBox32.Size = New Size(270, 21)
        Me.Button28.Location = New Point(10, 298)
        Me.Button28.Size = New Size(90, 25)
        Me.Button28.Text = "测试列表页"
        Me.Button29.Location = New Point(110, 298)
        Me.Button29.Size = New Size(90, 25)
        Me.Button29.Text = "确定添加"
        Me.Label53.AutoSize = True
        Me.Label53.Cursor = Cursors.Hand
        Me.Label53.ForeColor = Color.Blue
        Me.Label53.Location = New Point(210, 304)
        Me.Label53.Size = New Size(60, 12)
        Me.Label53.Text = "取消修改"
        Me.Label53.Visible = False
        Me.txtruleid.Location = New Point(280, 298)
        Me.txtruleid.Size = New Size(40, 21)
        Me.txtruleid.Visible = False
        Me.GroupBox31.Controls.AddRange(New Control() {Me.NumericUpDown3, Me.Label179})
        Me.GroupBox31.Location = New Point(5, 345)
        Me.GroupBox31.Size = New Size(420, 130)
        Me.GroupBox31.Text = "采集设置"
        Me.Label179.AutoSize = True
        Me.Label179.Location = New Point(10, 25)
        Me.Label179.Size = New Size(60, 12)
        Me.Label179.Text = "线程数："
        Me.NumericUpDown3.Location = New Point(80, 21)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown3.Size = New Size(60, 21)
        Me.NumericUpDown3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.GroupBox10.Controls.AddRange(New Control() {Me.TextBox22})
        Me.GroupBox10.Location = New Point(5, 480)
        Me.GroupBox10.Size = New Size(420, 80)
        Me.GroupBox10.Text = "使用说明"
        Me.TextBox22.Location = New Point(10, 20)
        Me.TextBox22.Multiline = True
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.ScrollBars = ScrollBars.Vertical
        Me.TextBox22.Size = New Size(400, 50)
        Me.TextBox22.Text = "勾选要采集的规则后点击开始采集；编辑规则时可点击测试列表页查看列表页网址是否正确。"
        Me.Splitter7.Dock = DockStyle.Right
        Me.Panel19.Controls.AddRange(New Control() {Me.GroupBox14})
        Me.Panel19.Dock = DockStyle.Fill
        Me.GroupBox14.Controls.AddRange(New Control() {Me.Button20, Me.Button100, Me.Button27, Me.Button16, Me.Button23, Me.Button24, Me.ListView4})
        Me.GroupBox14.Location = New Point(5, 5)
        Me.GroupBox14.Size = New Size(500, 480)
        Me.GroupBox14.Text = "采集规则列表"
        Me.ListView4.CheckBoxes = True
        Me.ListView4.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader67, Me.ColumnHeader68})
        Me.ListView4.FullRowSelect = True
        Me.ListView4.HideSelection = False
        Me.ListView4.Location = New Point(10, 20)
        Me.ListView4.Size = New Size(480, 415)
        Me.ListView4.View = View.Details
        Me.ColumnHeader67.Text = "规则名称"
        Me.ColumnHeader67.Width = 250
        Me.ColumnHeader68.Text = "保存分类"
        Me.ColumnHeader68.Width = 150
        Me.Button24.Location = New Point(10, 440)
        Me.Button24.Size = New Size(50, 25)
        Me.Button24.Text = "全选"
        Me.Button23.Location = New Point(62, 440)
        Me.Button23.Size = New Size(50, 25)
        Me.Button23.Text = "删除"
        Me.Button16.Location = New Point(114, 440)
        Me.Button16.Size = New Size(62, 25)
        Me.Button16.Text = "导出规则"
        Me.Button27.Location = New Point(178, 440)
        Me.Button27.Size = New Size(62, 25)
        Me.Button27.Text = "导入规则"
        Me.Button100.Location = New Point(242, 440)
        Me.Button100.Size = New Size(62, 25)
        Me.Button100.Text = "开始采集"
        Me.Button20.Enabled = False
        Me.Button20.Location = New Point(306, 440)
        Me.Button20.Size = New Size(62, 25)
        Me.Button20.Text = "停止采集"
        Me.Panel16.Controls.AddRange(New Control() {Me.GroupBox12})
        Me.Panel16.Dock = DockStyle.Right
        Me.Panel16.Location = New Point(0, 0)
        Me.Panel16.Size = New Size(370, 560)
        Me.GroupBox12.Controls.AddRange(New Control() {Me.WebBrowser1, Me.olddoctitle, Me.txtdocid, Me.Button36, Me.Label72, Me.TextBox24, Me.Label71, Me.TextBox25, Me.Label70, Me.TextBox23, Me.Label69, Me.TextBox14, Me.Label58, Me.TextBox2, Me.Label57})
        Me.GroupBox12.Location = New Point(5, 5)
        Me.GroupBox12.Size = New Size(390, 540)
        Me.GroupBox12.Text = "文章信息"
        Me.Label57.AutoSize = True
        Me.Label57.Location = New Point(10, 25)
        Me.Label57.Size = New Size(70, 12)
        Me.Label57.Text = "文章标题："
        Me.TextBox2.Location = New Point(80, 21)
        Me.TextBox2.Size = New Size(270, 21)
        Me.Label58.AutoSize = True
        Me.Label58.Location = New Point(10, 55)
        Me.Label58.Size = New Size(70, 12)
        Me.Label58.Text = "文章来源："
        Me.TextBox14.Location = New Point(80, 51)
        Me.TextBox14.Size = New Size(270, 21)
        Me.Label69.AutoSize = True
        Me.Label69.Location = New Point(10, 85)
        Me.Label69.Size = New Size(70, 12)
        Me.Label69.Text = "文章作者："
        Me.TextBox23.Location = New Point(80, 81)
        Me.TextBox23.Size = New Size(270, 21)
        Me.Label70.AutoSize = True
        Me.Label70.Location = New Point(10, 115)
        Me.Label70.Size = New Size(70, 12)
        Me.Label70.Text = "发布时间："
        Me.TextBox25.Location = New Point(80, 111)
        Me.TextBox25.Size = New Size(270, 21)
        Me.Label71.AutoSize = True
        Me.Label71.Location = New Point(10, 145)
        Me.Label71.Size = New Size(70, 12)
        Me.Label71.Text = "采集时间："
        Me.TextBox24.Location = New Point(80, 141)
        Me.TextBox24.Size = New Size(270, 21)
        Me.Label72.AutoSize = True
        Me.Label72.Location = New Point(10, 175)
        Me.Label72.Size = New Size(70, 12)
        Me.Label72.Text = "文章内容："
        Me.Button36.Location = New Point(260, 165)
        Me.Button36.Size = New Size(90, 25)
        Me.Button36.Text = "保存修改"
        Me.txtdocid.Location = New Point(150, 165)
        Me.txtdocid.Size = New Size(40, 21)
        Me.txtdocid.Visible = False
        Me.olddoctitle.Location = New Point(200, 165)
        Me.olddoctitle.Size = New Size(40, 21)
        Me.olddoctitle.Visible = False
        Me.WebBrowser1.Location = New Point(10, 230)
        Me.WebBrowser1.Size = New Size(340, 300)
        Me.Panel15.Controls.AddRange(New Control() {Me.GroupBox9, Me.Button14, Me.ComboBox2, Me.Label24, Me.ComboBox17, Me.Label9})
        Me.Panel15.Dock = DockStyle.Fill
        Me.Label9.AutoSize = True
        Me.Label9.Location = New Point(10, 13)
        Me.Label9.Size = New Size(40, 12)
        Me.Label9.Text = "分类："
        Me.ComboBox17.Location = New Point(50, 9)
        Me.ComboBox17.Size = New Size(110, 20)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New Point(165, 13)
        Me.Label24.Size = New Size(40, 12)
        Me.Label24.Text = "时间："
        Me.ComboBox2.Items.AddRange(New Object() {"所有时间", "今天", "最近三天", "最近一周", "最近一月"})
        Me.ComboBox2.Location = New Point(200, 9)
        Me.ComboBox2.Size = New Size(95, 20)
        Me.Button14.Location = New Point(300, 7)
        Me.Button14.Size = New Size(60, 25)
        Me.Button14.Text = "查询"
        Me.GroupBox9.Controls.AddRange(New Control() {Me.Button17, Me.Button35, Me.Button15, Me.Button18, Me.Button19, Me.GroupBox16, Me.ListView1})
        Me.GroupBox9.Location = New Point(5, 40)
        Me.GroupBox9.Size = New Size(560, 480)
        Me.GroupBox9.Text = "采集数据列表"
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader69, Me.ColumnHeader70, Me.ColumnHeader71, Me.ColumnHeader72, Me.ColumnHeader73, Me.ColumnHeader74})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New Point(10, 20)
        Me.ListView1.Size = New Size(540, 390)
        Me.ListView1.View = View.Details
        Me.ColumnHeader69.Text = "文章标题"
        Me.ColumnHeader69.Width = 200
        Me.ColumnHeader70.Text = "分类"
        Me.ColumnHeader70.Width = 80
        Me.ColumnHeader71.Text = "来源"
        Me.ColumnHeader71.Width = 80
        Me.ColumnHeader72.Text = "作者"
        Me.ColumnHeader72.Width = 60
        Me.ColumnHeader73.Text = "发布时间"
        Me.ColumnHeader73.Width = 90
        Me.ColumnHeader74.Text = "采集时间"
        Me.ColumnHeader74.Width = 120
        Me.GroupBox16.Controls.AddRange(New Control() {Me.Button37, Me.Button38, Me.ComboBox1, Me.Label73})
        Me.GroupBox16.Location = New Point(200, 300)
        Me.GroupBox16.Size = New Size(300, 80)
        Me.GroupBox16.Text = "更改分类"
        Me.GroupBox16.Visible = False
        Me.Label73.AutoSize = True
        Me.Label73.Location = New Point(10, 25)
        Me.Label73.Size = New Size(60, 12)
        Me.Label73.Text = "新分类："
        Me.ComboBox1.Location = New Point(70, 21)
        Me.ComboBox1.Size = New Size(150, 20)
        Me.Button38.Location = New Point(70, 48)
        Me.Button38.Size = New Size(60, 25)
        Me.Button38.Text = "确定"
        Me.Button37.Location = New Point(140, 48)
        Me.Button37.Size = New Size(60, 25)
        Me.Button37.Text = "取消"
        Me.Button19.Location = New Point(10, 445)
        Me.Button19.Size = New Size(60, 25)
        Me.Button19.Text = "全选"
        Me.Button18.Location = New Point(75, 445)
        Me.Button18.Size = New Size(60, 25)
        Me.Button18.Text = "删除"
        Me.Button15.Location = New Point(140, 445)
        Me.Button15.Size = New Size(70, 25)
        Me.Button15.Text = "更改分类"
        Me.Button35.Location = New Point(215, 445)
        Me.Button35.Size = New Size(70, 25)
        Me.Button35.Text = "导出文章"
        Me.Button17.Location = New Point(290, 445)
        Me.Button17.Size = New Size(60, 25)
        Me.Button17.Visible = False
        Me.Panel9.Controls.AddRange(New Control() {Me.TextBox4, Me.Label6, Me.TreeView3})
        Me.Panel9.Dock = DockStyle.Left
        Me.Panel9.Location = New Point(0, 0)
        Me.Panel9.Size = New Size(200, 600)
        Me.TreeView3.Dock = DockStyle.Top
        Me.TreeView3.Location = New Point(0, 0)
        Me.TreeView3.Nodes.AddRange(New TreeNode() {TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8})
        Me.TreeView3.Size = New Size(200, 150)
        Me.Label6.AutoSize = True
        Me.Label6.Dock = DockStyle.Top
        Me.Label6.Location = New Point(0, 150)
        Me.Label6.Size = New Size(200, 20)
        Me.Label6.Text = "本地库批量-功能介绍"
        Me.TextBox4.Dock = DockStyle.Fill
        Me.TextBox4.Multiline = True
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.ScrollBars = ScrollBars.Vertical
        Me.Splitter4.Dock = DockStyle.Left
        Me.TabControl4.Controls.AddRange(New Control() {Me.TabPage11, Me.TabPage12, Me.TabPage13, Me.TabPage17, Me.TabPage26})
        Me.TabControl4.Dock = DockStyle.Fill
        Me.TabPage11.Controls.AddRange(New Control() {Me.Panel20, Me.ListView2, Me.Button7, Me.ComboBox10, Me.Label76, Me.ComboBox4, Me.Label10})
        Me.TabPage11.Text = "本地库批量"
        Me.TabPage12.Controls.AddRange(New Control() {Me.Panel22, Me.ListView6, Me.Button42, Me.TextBox37, Me.Label77})
        Me.TabPage12.Text = "本地文本文件批量"
        Me.TabPage13.Controls.AddRange(New Control() {Me.Panel21, Me.ListView3, Me.GroupBox6})
        Me.TabPage13.Text = "Access数据库批量"
        Me.TabPage17.Controls.AddRange(New Control() {Me.Panel23, Me.ListView10, Me.Button66, Me.ComboBox3, Me.Label83, Me.TextBox69, Me.Label82, Me.ComboBox52, Me.Label81, Me.ComboBox45, Me.Label79, Me.ComboBox46, Me.Label63, Me.Button67, Me.ComboBox47, Me.Label34, Me.Button68, Me.TextBox51, Me.Label27, Me.TextBox50, Me.Label18, Me.TextBox48, Me.Label14, Me.TextBox49, Me.Label12})
        Me.TabPage17.Text = "SQLServer批量"
        Me.TabPage26.Controls.AddRange(New Control() {Me.Panel24, Me.ListView11, Me.Button71, Me.ComboBox20, Me.Label129, Me.TextBox73, Me.Label128, Me.ComboBox53, Me.Label124, Me.ComboBox49, Me.Label125, Me.ComboBox50, Me.Label126, Me.Button72, Me.ComboBox51, Me.Label127, Me.Button73, Me.TextBox52, Me.Label89, Me.TextBox53, Me.Label88, Me.TextBox54, Me.Label87, Me.TextBox56, Me.Label86, Me.TextBox55, Me.Label85})
        Me.TabPage26.Text = "MySql批量"
        Me.Label10.AutoSize = True
        Me.Label10.Location = New Point(10, 14)
        Me.Label10.Size = New Size(40, 12)
        Me.Label10.Text = "分类："
        Me.ComboBox4.Location = New Point(50, 10)
        Me.ComboBox4.Size = New Size(130, 20)
        Me.Label76.AutoSize = True
        Me.Label76.Location = New Point(190, 14)
        Me.Label76.Size = New Size(40, 12)
        Me.Label76.Text = "时间："
        Me.ComboBox10.Items.AddRange(New Object() {"所有时间", "今天", "最近三天", "最近一周", "最近一月"})
        Me.ComboBox10.Location = New Point(230, 10)
        Me.ComboBox10.Size = New Size(110, 20)
        Me.Button7.Location = New Point(350, 8)
        Me.Button7.Size = New Size(80, 25)
        Me.Button7.Text = "获取数据"
        Me.ListView2.CheckBoxes = True
        Me.ListView2.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader75, Me.ColumnHeader76, Me.ColumnHeader77, Me.ColumnHeader78, Me.ColumnHeader79, Me.ColumnHeader80})
        Me.ListView2.FullRowSelect = True
        Me.ListView2.HideSelection = False
        Me.ListView2.Location = New Point(10, 40)
        Me.ListView2.Size = New Size(740, 380)
        Me.ListView2.View = View.Details
        Me.ColumnHeader75.Text = "文章标题"
        Me.ColumnHeader75.Width = 200
        Me.ColumnHeader76.Text = "分类"
        Me.ColumnHeader76.Width = 80
        Me.ColumnHeader77.Text = "来源"
        Me.ColumnHeader77.Width = 80
        Me.ColumnHeader78.Text = "作者"
        Me.ColumnHeader78.Width = 60
        Me.ColumnHeader79.Text = "发布时间"
        Me.ColumnHeader79.Width = 90
        Me.ColumnHeader80.Text = "采集时间"
        Me.ColumnHeader80.Width = 120
        Me.Panel20.Controls.AddRange(New Control() {Me.Button8, Me.ComboBox5, Me.Label19, Me.Button40})
        Me.Panel20.Location = New Point(10, 430)
        Me.Panel20.Size = New Size(740, 40)
        Me.Button40.Location = New Point(0, 8)
        Me.Button40.Size = New Size(60, 25)
        Me.Button40.Text = "全选"
        Me.Label19.AutoSize = True
        Me.Label19.Location = New Point(80, 14)
        Me.Label19.Size = New Size(80, 12)
        Me.Label19.Text = "伪原创方案："
        Me.ComboBox5.Location = New Point(160, 10)
        Me.ComboBox5.Size = New Size(160, 20)
        Me.Button8.Location = New Point(330, 8)
        Me.Button8.Size = New Size(110, 25)
        Me.Button8.Text = "开始批量伪原创"
        Me.Label77.AutoSize = True
        Me.Label77.Location = New Point(10, 14)
        Me.Label77.Size = New Size(60, 12)
        Me.Label77.Text = "文件夹："
        Me.TextBox37.Location = New Point(70, 10)
        Me.TextBox37.ReadOnly = True
        Me.TextBox37.Size = New Size(350, 21)
        Me.Button42.Location = New Point(430, 8)
        Me.Button42.Size = New Size(80, 25)
        Me.Button42.Text = "列出文件"
        Me.ListView6.CheckBoxes = True
        Me.ListView6.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader81, Me.ColumnHeader82})
        Me.ListView6.FullRowSelect = True
        Me.ListView6.HideSelection = False
        Me.ListView6.Location = New Point(10, 40)
        Me.ListView6.Size = New Size(740, 380)
        Me.ListView6.View = View.Details
        Me.ColumnHeader81.Text = "文章标题"
        Me.ColumnHeader81.Width = 250
        Me.ColumnHeader82.Text = "文件路径"
        Me.ColumnHeader82.Width = 450
        Me.Panel22.Controls.AddRange(New Control() {Me.Button44, Me.ComboBox22, Me.Label78, Me.Button43})
        Me.Panel22.Location = New Point(10, 430)
        Me.Panel22.Size = New Size(740, 40)
        Me.Button43.Location = New Point(0, 8)
        Me.Button43.Size = New Size(60, 25)
        Me.Button43.Text = "全选"
        Me.Label78.AutoSize = True
        Me.Label78.Location = New Point(80, 14)
        Me.Label78.Size = New Size(80, 12)
        Me.Label78.Text = "伪原创方案："
        Me.ComboBox22.Location = New Point(160, 10)
        Me.ComboBox22.Size = New Size(160, 20)
        Me.Button44.Location = New Point(330, 8)
        Me.Button44.Size = New Size(110, 25)
        Me.Button44.Text = "开始批量伪原创"
        Me.GroupBox6.Controls.AddRange(New Control() {Me.Button39, Me.ComboBox71, Me.Label176, Me.Label190, Me.TextBox72, Me.Label189, Me.ComboBox68, Me.Label177, Me.ComboBox9, Me.Label23, Me.ComboBox8, Me.Label22, Me.Button11, Me.ComboBox7, Me.Label21, Me.Button10, Me.TextBox36, Me.CheckBox7, Me.TextBox5, Me.Label11})
        Me.GroupBox6.Location = New Point(10, 3)
        Me.GroupBox6.Size = New Size(740, 135)
        Me.GroupBox6.Text = "Access数据库设置"
        Me.Label11.AutoSize = True
        Me.Label11.Location = New Point(10, 22)
        Me.Label11.Size = New Size(80, 12)
        Me.Label11.Text = "数据库文件："
        Me.TextBox5.Location = New Point(90, 18)
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New Size(300, 21)
        Me.CheckBox7.Location = New Point(400, 20)
        Me.CheckBox7.Size = New Size(50, 16)
        Me.CheckBox7.Text = "密码"
        Me.TextBox36.Enabled = False
        Me.TextBox36.Location = New Point(455, 18)
        Me.TextBox36.Size = New Size(130, 21)
        Me.Button10.Location = New Point(595, 16)
        Me.Button10.Size = New Size(135, 25)
        Me.Button10.Text = "打开数据库获取数据表"
        Me.Label21.AutoSize = True
        Me.Label21.Location = New Point(10, 52)
        Me.Label21.Size = New Size(80, 12)
        Me.Label21.Text = "数据表："
        Me.ComboBox7.Location = New Point(90, 48)
        Me.ComboBox7.Size = New Size(150, 20)
        Me.Button11.Location = New Point(250, 46)
        Me.Button11.Size = New Size(80, 25)
        Me.Button11.Text = "获取字段"
        Me.Label22.AutoSize = True
        Me.Label22.Location = New Point(10, 82)
        Me.Label22.Size = New Size(80, 12)
        Me.Label22.Text = "标题字段："
        Me.ComboBox8.Location = New Point(90, 78)
        Me.ComboBox8.Size = New Size(120, 20)
        Me.Label23.AutoSize = True
        Me.Label23.Location = New Point(220, 82)
        Me.Label23.Size = New Size(70, 12)
        Me.Label23.Text = "内容字段："
        Me.ComboBox9.Location = New Point(290, 78)
        Me.ComboBox9.Size = New Size(120, 20)
        Me.Label177.AutoSize = True
        Me.Label177.Location = New Point(420, 82)
        Me.Label177.Size = New Size(60, 12)
        Me.Label177.Text = "ID字段："
        Me.ComboBox68.Location = New Point(480, 78)
        Me.ComboBox68.Size = New Size(120, 20)
        Me.Label189.AutoSize = True
        Me.Label189.Location = New Point(10, 110)
        Me.Label189.Size = New Size(80, 12)
        Me.Label189.Text = "获取数量："
        Me.TextBox72.Location = New Point(90, 106)
        Me.TextBox72.Size = New Size(60, 21)
        Me.TextBox72.Text = "0"
        Me.Label190.AutoSize = True
        Me.Label190.Location = New Point(155, 110)
        Me.Label190.Size = New Size(70, 12)
        Me.Label190.Text = "(0为全部)"
        Me.Label176.AutoSize = True
        Me.Label176.Location = New Point(230, 110)
        Me.Label176.Size = New Size(40, 12)
        Me.Label176.Text = "排序："
        Me.ComboBox71.Items.AddRange(New Object() {"降序", "升序"})
        Me.ComboBox71.Location = New Point(270, 106)
        Me.ComboBox71.Size = New Size(80, 20)
        Me.Button39.Location = New Point(595, 104)
        Me.Button39.Size = New Size(135, 25)
        Me.Button39.Text = "获取数据库数据"
        Me.ListView3.CheckBoxes = True
        Me.ListView3.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader83, Me.ColumnHeader84})
        Me.ListView3.FullRowSelect = True
        Me.ListView3.HideSelection = False
        Me.ListView3.Location = New Point(10, 145)
        Me.ListView3.Size = New Size(740, 275)
        Me.ListView3.View = View.Details
        Me.ColumnHeader83.Text = "文章标题"
        Me.ColumnHeader83.Width = 250
        Me.ColumnHeader84.Text = "文章内容"
        Me.ColumnHeader84.Width = 450
        Me.Panel21.Controls.AddRange(New Control() {Me.Button41, Me.ComboBox6, Me.Label20, Me.Button9})
        Me.Panel21.Location = New Point(10, 430)
        Me.Panel21.Size = New Size(740, 40)
        Me.Button9.Location = New Point(0, 8)
        Me.Button9.Size = New Size(60, 25)
        Me.Button9.Text = "全选"
        Me.Label20.AutoSize = True
        Me.Label20.Location = New Point(80, 14)
        Me.Label20.Size = New Size(80, 12)
        Me.Label20.Text = "伪原创方案："
        Me.ComboBox6.Location = New Point(160, 10)
        Me.ComboBox6.Size = New Size(160, 20)
        Me.Button41.Location = New Point(330, 8)
        Me.Button41.Size = New Size(110, 25)
        Me.Button41.Text = "开始批量伪原创"
        Me.Label12.AutoSize = True
        Me.Label12.Location = New Point(10, 14)
        Me.Label12.Size = New Size(70, 12)
        Me.Label12.Text = "服务器地址："
        Me.TextBox49.Location = New Point(80, 10)
        Me.TextBox49.Size = New Size(130, 21)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New Point(220, 14)
        Me.Label14.Size = New Size(50, 12)
        Me.Label14.Text = "用户名："
        Me.TextBox48.Location = New Point(270, 10)
        Me.TextBox48.Size = New Size(90, 21)
        Me.Label18.AutoSize = True
        Me.Label18.Location = New Point(370, 14)
        Me.Label18.Size = New Size(40, 12)
        Me.Label18.Text = "密码："
        Me.TextBox50.Location = New Point(410, 10)
        Me.TextBox50.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox50.Size = New Size(90, 21)
        Me.Label27.AutoSize = True
        Me.Label27.Location = New Point(510, 14)
        Me.Label27.Size = New Size(60, 12)
        Me.Label27.Text = "数据库名："
        Me.TextBox51.Location = New Point(570, 10)
        Me.TextBox51.Size = New Size(90, 21)
        Me.Button68.Location = New Point(10, 38)
        Me.Button68.Size = New Size(150, 25)
        Me.Button68.Text = " 打开数据库   获取数据表"
        Me.Label34.AutoSize = True
        Me.Label34.Location = New Point(170, 44)
        Me.Label34.Size = New Size(50, 12)
        Me.Label34.Text = "数据表："
        Me.ComboBox47.Location = New Point(220, 40)
        Me.ComboBox47.Size = New Size(150, 20)
        Me.Button67.Location = New Point(380, 38)
        Me.Button67.Size = New Size(80, 25)
        Me.Button67.Text = "获取字段"
        Me.Label63.AutoSize = True
        Me.Label63.Location = New Point(10, 74)
        Me.Label63.Size = New Size(70, 12)
        Me.Label63.Text = "标题字段："
        Me.ComboBox46.Location = New Point(80, 70)
        Me.ComboBox46.Size = New Size(120, 20)
        Me.Label79.AutoSize = True
        Me.Label79.Location = New Point(210, 74)
        Me.Label79.Size = New Size(70, 12)
        Me.Label79.Text = "内容字段："
        Me.ComboBox45.Location = New Point(280, 70)
        Me.ComboBox45.Size = New Size(120, 20)
        Me.Label81.AutoSize = True
        Me.Label81.Location = New Point(410, 74)
        Me.Label81.Size = New Size(60, 12)
        Me.Label81.Text = "ID字段："
        Me.ComboBox52.Location = New Point(470, 70)
        Me.ComboBox52.Size = New Size(120, 20)
        Me.Label82.AutoSize = True
        Me.Label82.Location = New Point(10, 104)
        Me.Label82.Size = New Size(70, 12)
        Me.Label82.Text = "获取数量："
        Me.TextBox69.Location = New Point(80, 100)
        Me.TextBox69.Size = New Size(60, 21)
        Me.TextBox69.Text = "0"
        Me.Label83.AutoSize = True
        Me.Label83.Location = New Point(150, 104)
        Me.Label83.Size = New Size(40, 12)
        Me.Label83.Text = "排序："
        Me.ComboBox3.Items.AddRange(New Object() {"降序", "升序"})
        Me.ComboBox3.Location = New Point(190, 100)
        Me.ComboBox3.Size = New Size(80, 20)
        Me.Button66.Location = New Point(280, 98)
        Me.Button66.Size = New Size(120, 25)
        Me.Button66.Text = "获取数据库数据"
        Me.ListView10.CheckBoxes = True
        Me.ListView10.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader85, Me.ColumnHeader86})
        Me.ListView10.FullRowSelect = True
        Me.ListView10.HideSelection = False
        Me.ListView10.Location = New Point(10, 135)
        Me.ListView10.Size = New Size(740, 285)
        Me.ListView10.View = View.Details
        Me.ColumnHeader85.Text = "文章标题"
        Me.ColumnHeader85.Width = 250
        Me.ColumnHeader86.Text = "文章内容"
        Me.ColumnHeader86.Width = 450
        Me.Panel23.Controls.AddRange(New Control() {Me.Button94, Me.ComboBox44, Me.Label84, Me.Button64})
        Me.Panel23.Location = New Point(10, 430)
        Me.Panel23.Size = New Size(740, 40)
        Me.Button64.Location = New Point(0, 8)
        Me.Button64.Size = New Size(60, 25)
        Me.Button64.Text = "全选"
        Me.Label84.AutoSize = True
        Me.Label84.Location = New Point(80, 14)
        Me.Label84.Size = New Size(80, 12)
        Me.Label84.Text = "伪原创方案："
        Me.ComboBox44.Location = New Point(160, 10)
        Me.ComboBox44.Size = New Size(160, 20)
        Me.Button94.Location = New Point(330, 8)
        Me.Button94.Size = New Size(110, 25)
        Me.Button94.Text = "开始批量伪原创"
        Me.Label85.AutoSize = True
        Me.Label85.Location = New Point(10, 14)
        Me.Label85.Size = New Size(70, 12)
        Me.Label85.Text = "服务器地址："
        Me.TextBox55.Location = New Point(80, 10)
        Me.TextBox55.Size = New Size(110, 21)
        Me.Label86.AutoSize = True
        Me.Label86.Location = New Point(195, 14)
        Me.Label86.Size = New Size(40, 12)
        Me.Label86.Text = "端口："
        Me.TextBox56.Location = New Point(235, 10)
        Me.TextBox56.Size = New Size(50, 21)
        Me.TextBox56.Text = "3306"
        Me.Label87.AutoSize = True
        Me.Label87.Location = New Point(290, 14)
        Me.Label87.Size = New Size(50, 12)
        Me.Label87.Text = "用户名："
        Me.TextBox54.Location = New Point(340, 10)
        Me.TextBox54.Size = New Size(80, 21)
        Me.Label88.AutoSize = True
        Me.Label88.Location = New Point(425, 14)
        Me.Label88.Size = New Size(40, 12)
        Me.Label88.Text = "密码："
        Me.TextBox53.Location = New Point(465, 10)
        Me.TextBox53.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox53.Size = New Size(80, 21)
        Me.Label89.AutoSize = True
        Me.Label89.Location = New Point(550, 14)
        Me.Label89.Size = New Size(60, 12)
        Me.Label89.Text = "数据库名："
        Me.TextBox52.Location = New Point(610, 10)
        Me.TextBox52.Size = New Size(90, 21)
        Me.Button73.Location = New Point(10, 38)
        Me.Button73.Size = New Size(150, 25)
        Me.Button73.Text = " 打开数据库   获取数据表"
        Me.Label127.AutoSize = True
        Me.Label127.Location = New Point(170, 44)
        Me.Label127.Size = New Size(50, 12)
        Me.Label127.Text = "数据表："
        Me.ComboBox51.Location = New Point(220, 40)
        Me.ComboBox51.Size = New Size(150, 20)
        Me.Button72.Location = New Point(380, 38)
        Me.Button72.Size = New Size(80, 25)
        Me.Button72.Text = "获取字段"
        Me.Label126.AutoSize = True
        Me.Label126.Location = New Point(10, 74)
        Me.Label126.Size = New Size(70, 12)
        Me.Label126.Text = "标题字段："
        Me.ComboBox50.Location = New Point(80, 70)
        Me.ComboBox50.Size = New Size(120, 20)
        Me.Label125.AutoSize = True
        Me.Label125.Location = New Point(210, 74)
        Me.Label125.Size = New Size(70, 12)
        Me.Label125.Text = "内容字段："
        Me.ComboBox49.Location = New Point(280, 70)
        Me.ComboBox49.Size = New Size(120, 20)
        Me.Label124.AutoSize = True
        Me.Label124.Location = New Point(410, 74)
        Me.Label124.Size = New Size(60, 12)
        Me.Label124.Text = "ID字段："
        Me.ComboBox53.Location = New Point(470, 70)
        Me.ComboBox53.Size = New Size(120, 20)
        Me.Label128.AutoSize = True
        Me.Label128.Location = New Point(10, 104)
        Me.Label128.Size = New Size(70, 12)
        Me.Label128.Text = "获取数量："
        Me.TextBox73.Location = New Point(80, 100)
        Me.TextBox73.Size = New Size(60, 21)
        Me.TextBox73.Text = "0"
        Me.Label129.AutoSize = True
        Me.Label129.Location = New Point(150, 104)
        Me.Label129.Size = New Size(40, 12)
        Me.Label129.Text = "排序："
        Me.ComboBox20.Items.AddRange(New Object() {"降序", "升序"})
        Me.ComboBox20.Location = New Point(190, 100)
        Me.ComboBox20.Size = New Size(80, 20)
        Me.Button71.Location = New Point(280, 98)
        Me.Button71.Size = New Size(120, 25)
        Me.Button71.Text = "获取数据库数据"
        Me.ListView11.CheckBoxes = True
        Me.ListView11.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader87, Me.ColumnHeader88})
        Me.ListView11.FullRowSelect = True
        Me.ListView11.HideSelection = False
        Me.ListView11.Location = New Point(10, 135)
        Me.ListView11.Size = New Size(740, 285)
        Me.ListView11.View = View.Details
        Me.ColumnHeader87.Text = "文章标题"
        Me.ColumnHeader87.Width = 250
        Me.ColumnHeader88.Text = "文章内容"
        Me.ColumnHeader88.Width = 450
        Me.Panel24.Controls.AddRange(New Control() {Me.Button98, Me.ComboBox48, Me.Label130, Me.Button69})
        Me.Panel24.Location = New Point(10, 430)
        Me.Panel24.Size = New Size(740, 40)
        Me.Button69.Location = New Point(0, 8)
        Me.Button69.Size = New Size(60, 25)
        Me.Button69.Text = "全选"
        Me.Label130.AutoSize = True
        Me.Label130.Location = New Point(80, 14)
        Me.Label130.Size = New Size(80, 12)
        Me.Label130.Text = "伪原创方案："
        Me.ComboBox48.Location = New Point(160, 10)
        Me.ComboBox48.Size = New Size(160, 20)
        Me.Button98.Location = New Point(330, 8)
        Me.Button98.Size = New Size(110, 25)
        Me.Button98.Text = "开始批量伪原创"
        Me.Panel12.Controls.AddRange(New Control() {Me.TextBox6, Me.Label25, Me.TreeView4})
        Me.Panel12.Dock = DockStyle.Left
        Me.Panel12.Location = New Point(0, 0)
        Me.Panel12.Size = New Size(200, 600)
        Me.TreeView4.Dock = DockStyle.Top
        Me.TreeView4.Location = New Point(0, 0)
        Me.TreeView4.Nodes.AddRange(New TreeNode() {TreeNode9, TreeNode10, TreeNode11})
        Me.TreeView4.Size = New Size(200, 100)
        Me.Label25.AutoSize = True
        Me.Label25.Dock = DockStyle.Top
        Me.Label25.Location = New Point(0, 100)
        Me.Label25.Size = New Size(200, 20)
        Me.Label25.Text = "发布至Access-功能介绍"
        Me.TextBox6.Dock = DockStyle.Fill
        Me.TextBox6.Multiline = True
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.ScrollBars = ScrollBars.Vertical
        Me.Splitter5.Dock = DockStyle.Left
        Me.TabControl5.Controls.AddRange(New Control() {Me.TabPage14, Me.TabPage15, Me.TabPage16})
        Me.TabControl5.Dock = DockStyle.Fill
        Me.TabPage14.Controls.AddRange(New Control() {Me.GroupBox7, Me.GroupBox8})
        Me.TabPage14.Text = "发布至Access"
        Me.TabPage15.Controls.AddRange(New Control() {Me.GroupBox18, Me.GroupBox17})
        Me.TabPage15.Text = "发布至SQLserver"
        Me.TabPage16.Controls.AddRange(New Control() {Me.GroupBox21, Me.GroupBox20})
        Me.TabPage16.Text = "发布至MySQL"
        Me.GroupBox8.Controls.AddRange(New Control() {Me.CheckBox9, Me.Button50, Me.Button49, Me.Button48, Me.ListView7, Me.Button47, Me.ComboBox23, Me.Label33, Me.ComboBox24, Me.Label80})
        Me.GroupBox8.Location = New Point(5, 5)
        Me.GroupBox8.Size = New Size(400, 470)
        Me.GroupBox8.Text = "本地数据"
        Me.Label80.AutoSize = True
        Me.Label80.Location = New Point(10, 24)
        Me.Label80.Size = New Size(40, 12)
        Me.Label80.Text = "分类："
        Me.ComboBox24.Location = New Point(50, 20)
        Me.ComboBox24.Size = New Size(110, 20)
        Me.Label33.AutoSize = True
        Me.Label33.Location = New Point(170, 24)
        Me.Label33.Size = New Size(40, 12)
        Me.Label33.Text = "时间："
        Me.ComboBox23.Items.AddRange(New Object() {"所有时间", "今天", "最近三天", "最近一周", "最近一月"})
        Me.ComboBox23.Location = New Point(210, 20)
        Me.ComboBox23.Size = New Size(100, 20)
        Me.Button47.Location = New Point(320, 18)
        Me.Button47.Size = New Size(70, 25)
        Me.Button47.Text = "获取数据"
        Me.ListView7.CheckBoxes = True
        Me.ListView7.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader89, Me.ColumnHeader90, Me.ColumnHeader91, Me.ColumnHeader92, Me.ColumnHeader93, Me.ColumnHeader94})
        Me.ListView7.FullRowSelect = True
        Me.ListView7.HideSelection = False
        Me.ListView7.Location = New Point(10, 50)
        Me.ListView7.Size = New Size(380, 380)
        Me.ListView7.View = View.Details
        Me.ColumnHeader89.Text = "文章标题"
        Me.ColumnHeader89.Width = 150
        Me.ColumnHeader90.Text = "分类"
        Me.ColumnHeader90.Width = 60
        Me.ColumnHeader91.Text = "发布时间"
        Me.ColumnHeader91.Width = 80
        Me.ColumnHeader92.Text = "来源"
        Me.ColumnHeader92.Width = 60
        Me.ColumnHeader93.Text = "作者"
        Me.ColumnHeader93.Width = 60
        Me.ColumnHeader94.Text = "采集时间"
        Me.ColumnHeader94.Width = 100
        Me.Button48.Location = New Point(10, 435)
        Me.Button48.Size = New Size(60, 25)
        Me.Button48.Text = "全选"
        Me.Button49.Location = New Point(75, 435)
        Me.Button49.Size = New Size(60, 25)
        Me.Button49.Text = "删除"
        Me.Button50.Location = New Point(140, 435)
        Me.Button50.Size = New Size(80, 25)
        Me.Button50.Text = "发布数据"
        Me.CheckBox9.Location = New Point(230, 445)
        Me.CheckBox9.Size = New Size(100, 16)
        Me.CheckBox9.Visible = False
        Me.GroupBox7.Controls.AddRange(New Control() {Me.Button46, Me.ComboBox72, Me.TextBox74, Me.Label93, Me.ComboBox33, Me.Label92, Me.ComboBox15, Me.Label31, Me.ComboBox12, Me.Label28, Me.ComboBox16, Me.Label32, Me.ComboBox13, Me.Label29, Me.ComboBox14, Me.Label30, Me.Button12, Me.ComboBox11, Me.Label91, Me.Button45, Me.TextBox7, Me.CheckBox8, Me.TextBox38, Me.Label90})
        Me.GroupBox7.Dock = DockStyle.Right
        Me.GroupBox7.Location = New Point(415, 5)
        Me.GroupBox7.Size = New Size(340, 470)
        Me.GroupBox7.Text = "Access数据库设置"
        Me.Label90.AutoSize = True
        Me.Label90.Location = New Point(10, 24)
        Me.Label90.Size = New Size(80, 12)
        Me.Label90.Text = "数据库文件："
        Me.TextBox38.Location = New Point(90, 20)
        Me.TextBox38.ReadOnly = True
        Me.TextBox38.Size = New Size(230, 21)
        Me.CheckBox8.Location = New Point(10, 50)
        Me.CheckBox8.Size = New Size(50, 16)
        Me.CheckBox8.Text = "密码"
        Me.TextBox7.Enabled = False
        Me.TextBox7.Location = New Point(90, 48)
        Me.TextBox7.Size = New Size(130, 21)
        Me.Button45.Location = New Point(90, 75)
        Me.Button45.Size = New Size(150, 25)
        Me.Button45.Text = "打开数据库获取数据表"
        Me.Label91.AutoSize = True
        Me.Label91.Location = New Point(10, 112)
        Me.Label91.Size = New Size(80, 12)
        Me.Label91.Text = "数据表："
        Me.ComboBox11.Location = New Point(90, 108)
        Me.ComboBox11.Size = New Size(150, 20)
        Me.Button12.Location = New Point(250, 106)
        Me.Button12.Size = New Size(70, 25)
        Me.Button12.Text = "获取字段"
        Me.Label30.AutoSize = True
        Me.Label30.Location = New Point(10, 142)
        Me.Label30.Size = New Size(80, 12)
        Me.Label30.Text = "标题字段："
        Me.ComboBox14.Location = New Point(90, 138)
        Me.ComboBox14.Size = New Size(150, 20)
        Me.Label29.AutoSize = True
        Me.Label29.Location = New Point(10, 172)
        Me.Label29.Size = New Size(80, 12)
        Me.Label29.Text = "内容字段："
        Me.ComboBox13.Location = New Point(90, 168)
        Me.ComboBox13.Size = New Size(150, 20)
        Me.Label32.AutoSize = True
        Me.Label32.Location = New Point(10, 202)
        Me.Label32.Size = New Size(80, 12)
        Me.Label32.Text = "时间字段："
        Me.ComboBox16.Location = New Point(90, 198)
        Me.ComboBox16.Size = New Size(150, 20)
        Me.Label28.AutoSize = True
        Me.Label28.Location = New Point(10, 232)
        Me.Label28.Size = New Size(80, 12)
        Me.Label28.Text = "来源字段："
        Me.ComboBox12.Location = New Point(90, 228)
        Me.ComboBox12.Size = New Size(150, 20)
        Me.Label31.AutoSize = True
        Me.Label31.Location = New Point(10, 262)
        Me.Label31.Size = New Size(80, 12)
        Me.Label31.Text = "作者字段："
        Me.ComboBox15.Location = New Point(90, 258)
        Me.ComboBox15.Size = New Size(150, 20)
        Me.Label92.AutoSize = True
        Me.Label92.Location = New Point(10, 292)
        Me.Label92.Size = New Size(80, 12)
        Me.Label92.Text = "ID字段："
        Me.ComboBox33.Location = New Point(90, 288)
        Me.ComboBox33.Size = New Size(150, 20)
        Me.Label93.AutoSize = True
        Me.Label93.Location = New Point(10, 322)
        Me.Label93.Size = New Size(80, 12)
        Me.Label93.Text = "测试数量："
        Me.TextBox74.Location = New Point(90, 318)
        Me.TextBox74.Size = New Size(60, 21)
        Me.TextBox74.Text = "0"
        Me.ComboBox72.Items.AddRange(New Object() {"降序", "升序"})
        Me.ComboBox72.Location = New Point(160, 318)
        Me.ComboBox72.Size = New Size(80, 20)
        Me.Button46.Location = New Point(90, 350)
        Me.Button46.Size = New Size(100, 25)
        Me.Button46.Text = "测试数据表"
        Me.GroupBox17.Controls.AddRange(New Control() {Me.CheckBox10, Me.Button51, Me.Button52, Me.Button53, Me.ListView8, Me.Button54, Me.ComboBox25, Me.Label95, Me.ComboBox26, Me.Label94})
        Me.GroupBox17.Location = New Point(5, 5)
        Me.GroupBox17.Size = New Size(400, 470)
        Me.GroupBox17.Text = "本地数据"
        Me.Label94.AutoSize = True
        Me.Label94.Location = New Point(10, 24)
        Me.Label94.Size = New Size(40, 12)
        Me.Label94.Text = "分类："
        Me.ComboBox26.Location = New Point(50, 20)
        Me.ComboBox26.Size = New Size(110, 20)
        Me.Label95.AutoSize = True
        Me.Label95.Location = New Point(170, 24)
        Me.Label95.Size = New Size(40, 12)
        Me.Label95.Text = "时间："
        Me.ComboBox25.Items.AddRange(New Object() {"所有时间", "今天", "最近三天", "最近一周", "最近一月"})
        Me.ComboBox25.Location = New Point(210, 20)
        Me.ComboBox25.Size = New Size(100, 20)
        Me.Button54.Location = New Point(320, 18)
        Me.Button54.Size = New Size(70, 25)
        Me.Button54.Text = "获取数据"
        Me.ListView8.CheckBoxes = True
        Me.ListView8.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader95, Me.ColumnHeader96, Me.ColumnHeader97, Me.ColumnHeader98, Me.ColumnHeader99, Me.ColumnHeader100})
        Me.ListView8.FullRowSelect = True
        Me.ListView8.HideSelection = False
        Me.ListView8.Location = New Point(10, 50)
        Me.ListView8.Size = New Size(380, 380)
        Me.ListView8.View = View.Details
        Me.ColumnHeader95.Text = "文章标题"
        Me.ColumnHeader95.Width = 150
        Me.ColumnHeader96.Text = "分类"
        Me.ColumnHeader96.Width = 60
        Me.ColumnHeader97.Text = "发布时间"
        Me.ColumnHeader97.Width = 80
        Me.ColumnHeader98.Text = "来源"
        Me.ColumnHeader98.Width = 60
        Me.ColumnHeader99.Text = "作者"
        Me.ColumnHeader99.Width = 60
        Me.ColumnHeader100.Text = "采集时间"
        Me.ColumnHeader100.Width = 100
        Me.Button53.Location = New Point(10, 435)
        Me.Button53.Size = New Size(60, 25)
        Me.Button53.Text = "全选"
        Me.Button52.Location = New Point(75, 435)
        Me.Button52.Size = New Size(60, 25)
        Me.Button52.Text = "删除"
        Me.Button51.Enabled = False
        Me.Button51.Location = New Point(140, 435)
        Me.Button51.Size = New Size(80, 25)
        Me.Button51.Text = "发布数据"
        Me.CheckBox10.Location = New Point(230, 445)
        Me.CheckBox10.Size = New Size(100, 16)
        Me.CheckBox10.Visible = False
        Me.GroupBox18.Controls.AddRange(New Control() {Me.Button55, Me.ComboBox73, Me.TextBox75, Me.Label107, Me.ComboBox34, Me.Label106, Me.ComboBox28, Me.Label105, Me.ComboBox29, Me.Label104, Me.ComboBox30, Me.Label103, Me.ComboBox31, Me.Label102, Me.ComboBox32, Me.Label101, Me.Button56, Me.ComboBox27, Me.Label100, Me.Button57, Me.TextBox42, Me.Label99, Me.TextBox41, Me.Label98, Me.TextBox39, Me.Label97, Me.TextBox40, Me.Label96})
        Me.GroupBox18.Dock = DockStyle.Right
        Me.GroupBox18.Location = New Point(415, 5)
        Me.GroupBox18.Size = New Size(340, 470)
        Me.GroupBox18.Text = "SQLserver数据库设置"
        Me.Label96.AutoSize = True
        Me.Label96.Location = New Point(10, 24)
        Me.Label96.Size = New Size(80, 12)
        Me.Label96.Text = "服务器地址："
        Me.TextBox40.Location = New Point(90, 20)
        Me.TextBox40.Size = New Size(150, 21)
        Me.Label97.AutoSize = True
        Me.Label97.Location = New Point(10, 52)
        Me.Label97.Size = New Size(80, 12)
        Me.Label97.Text = "用户名："
        Me.TextBox39.Location = New Point(90, 48)
        Me.TextBox39.Size = New Size(150, 21)
        Me.Label98.AutoSize = True
        Me.Label98.Location = New Point(10, 80)
        Me.Label98.Size = New Size(80, 12)
        Me.Label98.Text = "密码："
        Me.TextBox41.Location = New Point(90, 76)
        Me.TextBox41.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox41.Size = New Size(150, 21)
        Me.Label99.AutoSize = True
        Me.Label99.Location = New Point(10, 108)
        Me.Label99.Size = New Size(80, 12)
        Me.Label99.Text = "数据库名："
        Me.TextBox42.Location = New Point(90, 104)
        Me.TextBox42.Size = New Size(150, 21)
        Me.Button57.Location = New Point(90, 130)
        Me.Button57.Size = New Size(150, 25)
        Me.Button57.Text = " 打开数据库   获取数据表"
        Me.Label100.AutoSize = True
        Me.Label100.Location = New Point(10, 166)
        Me.Label100.Size = New Size(80, 12)
        Me.Label100.Text = "数据表："
        Me.ComboBox27.Location = New Point(90, 162)
        Me.ComboBox27.Size = New Size(150, 20)
        Me.Button56.Location = New Point(250, 160)
        Me.Button56.Size = New Size(70, 25)
        Me.Button56.Text = "获取字段"
        Me.Label101.AutoSize = True
        Me.Label101.Location = New Point(10, 194)
        Me.Label101.Size = New Size(80, 12)
        Me.Label101.Text = "标题字段："
        Me.ComboBox32.Location = New Point(90, 190)
        Me.ComboBox32.Size = New Size(150, 20)
        Me.Label102.AutoSize = True
        Me.Label102.Location = New Point(10, 222)
        Me.Label102.Size = New Size(80, 12)
        Me.Label102.Text = "内容字段："
        Me.ComboBox31.Location = New Point(90, 218)
        Me.ComboBox31.Size = New Size(150, 20)
        Me.Label103.AutoSize = True
        Me.Label103.Location = New Point(10, 250)
        Me.Label103.Size = New Size(80, 12)
        Me.Label103.Text = "时间字段："
        Me.ComboBox30.Location = New Point(90, 246)
        Me.ComboBox30.Size = New Size(150, 20)
        Me.Label104.AutoSize = True
        Me.Label104.Location = New Point(10, 278)
        Me.Label104.Size = New Size(80, 12)
        Me.Label104.Text = "来源字段："
        Me.ComboBox29.Location = New Point(90, 274)
        Me.ComboBox29.Size = New Size(150, 20)
        Me.Label105.AutoSize = True
        Me.Label105.Location = New Point(10, 306)
        Me.Label105.Size = New Size(80, 12)
        Me.Label105.Text = "作者字段："
        Me.ComboBox28.Location = New Point(90, 302)
        Me.ComboBox28.Size = New Size(150, 20)
        Me.Label106.AutoSize = True
        Me.Label106.Location = New Point(10, 334)
        Me.Label106.Size = New Size(80, 12)
        Me.Label106.Text = "ID字段："
        Me.ComboBox34.Location = New Point(90, 330)
        Me.ComboBox34.Size = New Size(150, 20)
        Me.Label107.AutoSize = True
        Me.Label107.Location = New Point(10, 362)
        Me.Label107.Size = New Size(80, 12)
        Me.Label107.Text = "测试数量："
        Me.TextBox75.Location = New Point(90, 358)
        Me.TextBox75.Size = New Size(60, 21)
        Me.TextBox75.Text = "0"
        Me.ComboBox73.Items.AddRange(New Object() {"降序", "升序"})
        Me.ComboBox73.Location = New Point(160, 358)
        Me.ComboBox73.Size = New Size(80, 20)
        Me.Button55.Location = New Point(90, 390)
        Me.Button55.Size = New Size(100, 25)
        Me.Button55.Text = "测试数据表"
        Me.GroupBox20.Controls.AddRange(New Control() {Me.CheckBox11, Me.Button60, Me.Button61, Me.Button62, Me.ListView9, Me.Button63, Me.ComboBox42, Me.Label109, Me.ComboBox43, Me.Label108})
        Me.GroupBox20.Location = New Point(5, 5)
        Me.GroupBox20.Size = New Size(400, 470)
        Me.GroupBox20.Text = "本地数据"
        Me.Label108.AutoSize = True
        Me.Label108.Location = New Point(10, 24)
        Me.Label108.Size = New Size(40, 12)
        Me.Label108.Text = "分类："
        Me.ComboBox43.Location = New Point(50, 20)
        Me.ComboBox43.Size = New Size(110, 20)
        Me.Label109.AutoSize = True
        Me.Label109.Location = New Point(170, 24)
        Me.Label109.Size = New Size(40, 12)
        Me.Label109.Text = "时间："
        Me.ComboBox42.Items.AddRange(New Object() {"所有时间", "今天", "最近三天", "最近一周", "最近一月"})
        Me.ComboBox42.Location = New Point(210, 20)
        Me.ComboBox42.Size = New Size(100, 20)
        Me.Button63.Location = New Point(320, 18)
        Me.Button63.Size = New Size(70, 25)
        Me.Button63.Text = "获取数据"
        Me.ListView9.CheckBoxes = True
        Me.ListView9.Columns.AddRange(New ColumnHeader() {Me.ColumnHeader101, Me.ColumnHeader102, Me.ColumnHeader103, Me.ColumnHeader104, Me.ColumnHeader105, Me.ColumnHeader106})
        Me.ListView9.FullRowSelect = True
        Me.ListView9.HideSelection = False
        Me.ListView9.Location = New Point(10, 50)
        Me.ListView9.Size = New Size(380, 380)
        Me.ListView9.View = View.Details
        Me.ColumnHeader101.Text = "文章标题"
        Me.ColumnHeader101.Width = 150
        Me.ColumnHeader102.Text = "分类"
        Me.ColumnHeader102.Width = 60
        Me.ColumnHeader103.Text = "发布时间"
        Me.ColumnHeader103.Width = 80
        Me.ColumnHeader104.Text = "来源"
        Me.ColumnHeader104.Width = 60
        Me.ColumnHeader105.Text = "作者"
        Me.ColumnHeader105.Width = 60
        Me.ColumnHeader106.Text = "采集时间"
        Me.ColumnHeader106.Width = 100
        Me.Button62.Location = New Point(10, 435)
        Me.Button62.Size = New Size(60, 25)
        Me.Button62.Text = "全选"
        Me.Button61.Location = New Point(75, 435)
        Me.Button61.Size = New Size(60, 25)
        Me.Button61.Text = "删除"
        Me.Button60.Location = New Point(140, 435)
        Me.Button60.Size = New Size(80, 25)
        Me.Button60.Text = "发布数据"
        Me.CheckBox11.Location = New Point(230, 445)
        Me.CheckBox11.Size = New Size(100, 16)
        Me.CheckBox11.Visible = False
        Me.GroupBox21.Controls.AddRange(New Control() {Me.Button13, Me.ComboBox74, Me.TextBox76, Me.Label122, Me.ComboBox35, Me.Label121, Me.ComboBox37, Me.Label120, Me.ComboBox38, Me.Label119, Me.ComboBox39, Me.Label118, Me.ComboBox40, Me.Label117, Me.ComboBox41, Me.Label116, Me.Button58, Me.ComboBox36, Me.Label115, Me.Button59, Me.TextBox43, Me.Label114, Me.TextBox44, Me.Label113, Me.TextBox46, Me.Label112, Me.TextBox47, Me.Label111, Me.TextBox45, Me.Label110})
        Me.GroupBox21.Dock = DockStyle.Right
        Me.GroupBox21.Location = New Point(415, 5)
        Me.GroupBox21.Size = New Size(340, 470)
        Me.GroupBox21.Text = "MySQL数据库设置"
        Me.Label110.AutoSize = True
        Me.Label110.Location = New Point(10, 24)
        Me.Label110.Size = New Size(80, 12)
        Me.Label110.Text = "服务器地址："
        Me.TextBox45.Location = New Point(90, 20)
        Me.TextBox45.Size = New Size(150, 21)
        Me.Label111.AutoSize = True
        Me.Label111.Location = New Point(10, 52)
        Me.Label111.Size = New Size(80, 12)
        Me.Label111.Text = "端口："
        Me.TextBox47.Location = New Point(90, 48)
        Me.TextBox47.Size = New Size(150, 21)
        Me.TextBox47.Text = "3306"
        Me.Label112.AutoSize = True
        Me.Label112.Location = New Point(10, 80)
        Me.Label112.Size = New Size(80, 12)
        Me.Label112.Text = "用户名："
        Me.TextBox46.Location = New Point(90, 76)
        Me.TextBox46.Size = New Size(150, 21)
        Me.Label113.AutoSize = True
        Me.Label113.Location = New Point(10, 108)
        Me.Label113.Size = New Size(80, 12)
        Me.Label113.Text = "密码："
        Me.TextBox44.Location = New Point(90, 104)
        Me.TextBox44.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox44.Size = New Size(150, 21)
        Me.Label114.AutoSize = True
        Me.Label114.Location = New Point(10, 136)
        Me.Label114.Size = New Size(80, 12)
        Me.Label114.Text = "数据库名："
        Me.TextBox43.Location = New Point(90, 132)
        Me.TextBox43.Size = New Size(150, 21)
        Me.Button59.Location = New Point(90, 158)
        Me.Button59.Size = New Size(150, 25)
        Me.Button59.Text = " 打开数据库   获取数据表"
        Me.Label115.AutoSize = True
        Me.Label115.Location = New Point(10, 194)
        Me.Label115.Size = New Size(80, 12)
        Me.Label115.Text = "数据表："
        Me.ComboBox36.Location = New Point(90, 190)
        Me.ComboBox36.Size = New Size(150, 20)
        Me.Button58.Location = New Point(250, 188)
        Me.Button58.Size = New Size(70, 25)
        Me.Button58.Text = "获取字段"
        Me.Label116.AutoSize = True
        Me.Label116.Location = New Point(10, 222)
        Me.Label116.Size = New Size(80, 12)
        Me.Label116.Text = "标题字段："
        Me.ComboBox41.Location = New Point(90, 218)
        Me.ComboBox41.Size = New Size(150, 20)
        Me.Label117.AutoSize = True
        Me.Label117.Location = New Point(10, 250)
        Me.Label117.Size = New Size(80, 12)
        Me.Label117.Text = "内容字段："
        Me.ComboBox40.Location = New Point(90, 246)
        Me.ComboBox40.Size = New Size(150, 20)
        Me.Label118.AutoSize = True
        Me.Label118.Location = New Point(10, 278)
        Me.Label118.Size = New Size(80, 12)
        Me.Label118.Text = "时间字段："
        Me.ComboBox39.Location = New Point(90, 274)
        Me.ComboBox39.Size = New Size(150, 20)
        Me.Label119.AutoSize = True
        Me.Label119.Location = New Point(10, 306)
        Me.Label119.Size = New Size(80, 12)
        Me.Label119.Text = "来源字段："
        Me.ComboBox38.Location = New Point(90, 302)
        Me.ComboBox38.Size = New Size(150, 20)
        Me.Label120.AutoSize = True
        Me.Label120.Location = New Point(10, 334)
        Me.Label120.Size = New Size(80, 12)
        Me.Label120.Text = "作者字段："
        Me.ComboBox37.Location = New Point(90, 330)
        Me.ComboBox37.Size = New Size(150, 20)
        Me.Label121.AutoSize = True
        Me.Label121.Location = New Point(10, 362)
        Me.Label121.Size = New Size(80, 12)
        Me.Label121.Text = "ID字段："
        Me.ComboBox35.Location = New Point(90, 358)
        Me.ComboBox35.Size = New Size(150, 20)
        Me.Label122.AutoSize = True
        Me.Label122.Location = New Point(10, 390)
        Me.Label122.Size = New Size(80, 12)
        Me.Label122.Text = "测试数量："
        Me.TextBox76.Location = New Point(90, 386)
        Me.TextBox76.Size = New Size(60, 21)
        Me.TextBox76.Text = "0"
        Me.ComboBox74.Items.AddRange(New Object() {"降序", "升序"})
        Me.ComboBox74.Location = New Point(160, 386)
        Me.ComboBox74.Size = New Size(80, 20)
        Me.Button13.Location = New Point(90, 418)
        Me.Button13.Size = New Size(100, 25)
        Me.Button13.Text = "测试数据表"
        Me.Timer1.Interval = 1000
        Me.Timer2.Interval = 1000
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(1000, 700)
        Me.Controls.AddRange(New Control() {Me.TabControl1, Me.StatusStrip1, Me.ToolStrip1, Me.MenuStrip1})
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainForm"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Free 网站文章采集伪原创发布工具"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
