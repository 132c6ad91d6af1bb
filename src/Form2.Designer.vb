<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.T147 = New System.Windows.Forms.CheckBox()
        Me.T146 = New System.Windows.Forms.CheckBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.T145 = New System.Windows.Forms.NumericUpDown()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.T144 = New System.Windows.Forms.ComboBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.T121 = New System.Windows.Forms.CheckBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.T122 = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.T123 = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.T124 = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.T125 = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.T126 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.T4 = New System.Windows.Forms.TextBox()
        Me.T15 = New System.Windows.Forms.NumericUpDown()
        Me.T7 = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.T6 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.T5 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.T14 = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.T57 = New System.Windows.Forms.CheckBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.T58 = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.T59 = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.T60 = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.T61 = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.T62 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.T2 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.T3 = New System.Windows.Forms.TextBox()
        Me.B2 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.T43 = New System.Windows.Forms.TextBox()
        Me.T8 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.T42 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.T13 = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.T16 = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.B4 = New System.Windows.Forms.Button()
        Me.T17 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.T20 = New System.Windows.Forms.TextBox()
        Me.B21 = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.T23 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.T24 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.T25 = New System.Windows.Forms.TextBox()
        Me.B26 = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.T28 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.T29 = New System.Windows.Forms.TextBox()
        Me.T22 = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.T141 = New System.Windows.Forms.CheckBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.T100 = New System.Windows.Forms.ComboBox()
        Me.T102 = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.T83 = New System.Windows.Forms.Button()
        Me.T77 = New System.Windows.Forms.Button()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.T101 = New System.Windows.Forms.TextBox()
        Me.T76 = New System.Windows.Forms.CheckBox()
        Me.T82 = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.T86 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.T87 = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.T80 = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.T81 = New System.Windows.Forms.TextBox()
        Me.T79 = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.T78 = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.T153 = New System.Windows.Forms.CheckBox()
        Me.T152 = New System.Windows.Forms.CheckBox()
        Me.T151 = New System.Windows.Forms.CheckBox()
        Me.T150 = New System.Windows.Forms.CheckBox()
        Me.T143 = New System.Windows.Forms.CheckBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.T142 = New System.Windows.Forms.CheckBox()
        Me.T127 = New System.Windows.Forms.CheckBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.T128 = New System.Windows.Forms.TextBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.T129 = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.T130 = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.T131 = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.T132 = New System.Windows.Forms.TextBox()
        Me.T94 = New System.Windows.Forms.CheckBox()
        Me.T93 = New System.Windows.Forms.CheckBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.T118 = New System.Windows.Forms.CheckBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.T104 = New System.Windows.Forms.TextBox()
        Me.T103 = New System.Windows.Forms.Button()
        Me.T52 = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.T67 = New System.Windows.Forms.TextBox()
        Me.T72 = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.T68 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.T69 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.T9 = New System.Windows.Forms.TextBox()
        Me.T10 = New System.Windows.Forms.Button()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.T11 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.T12 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.T45 = New System.Windows.Forms.TextBox()
        Me.T32 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.T33 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.T27 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.T50 = New System.Windows.Forms.TextBox()
        Me.T51 = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.T70 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.T71 = New System.Windows.Forms.TextBox()
        Me.T98 = New System.Windows.Forms.ComboBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.T65 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.T66 = New System.Windows.Forms.TextBox()
        Me.T64 = New System.Windows.Forms.Button()
        Me.T63 = New System.Windows.Forms.CheckBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.T55 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.T56 = New System.Windows.Forms.TextBox()
        Me.T54 = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.T53 = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.T49 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.T48 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.T47 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.T46 = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.T149 = New System.Windows.Forms.CheckBox()
        Me.T148 = New System.Windows.Forms.CheckBox()
        Me.T133 = New System.Windows.Forms.CheckBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.T134 = New System.Windows.Forms.TextBox()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.T135 = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.T136 = New System.Windows.Forms.TextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.T137 = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.T138 = New System.Windows.Forms.TextBox()
        Me.T117 = New System.Windows.Forms.CheckBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.T108 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.T109 = New System.Windows.Forms.TextBox()
        Me.T110 = New System.Windows.Forms.Button()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.T111 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.T112 = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.T113 = New System.Windows.Forms.TextBox()
        Me.T114 = New System.Windows.Forms.Button()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.T115 = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.T116 = New System.Windows.Forms.TextBox()
        Me.T107 = New System.Windows.Forms.ComboBox()
        Me.T106 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.T105 = New System.Windows.Forms.CheckBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.TJ35 = New System.Windows.Forms.ComboBox()
        Me.TJ42 = New System.Windows.Forms.CheckBox()
        Me.TJ45 = New System.Windows.Forms.ComboBox()
        Me.TJ44 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TJ43 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TJ0 = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.TJ12 = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TJ1 = New System.Windows.Forms.TextBox()
        Me.TJ13 = New System.Windows.Forms.Button()
        Me.TJ22 = New System.Windows.Forms.TextBox()
        Me.TJ15 = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TJ23 = New System.Windows.Forms.TextBox()
        Me.TJ14 = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TJ16 = New System.Windows.Forms.TextBox()
        Me.TJ18 = New System.Windows.Forms.NumericUpDown()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TJ17 = New System.Windows.Forms.TextBox()
        Me.TJ19 = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TJ21 = New System.Windows.Forms.Button()
        Me.TJ20 = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.TJ24 = New System.Windows.Forms.CheckBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.TJ38 = New System.Windows.Forms.TextBox()
        Me.TJ25 = New System.Windows.Forms.TextBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.TJ26 = New System.Windows.Forms.Button()
        Me.TJ39 = New System.Windows.Forms.TextBox()
        Me.TJ28 = New System.Windows.Forms.TextBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.TJ36 = New System.Windows.Forms.CheckBox()
        Me.TJ27 = New System.Windows.Forms.TextBox()
        Me.TJ40 = New System.Windows.Forms.TextBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.TJ41 = New System.Windows.Forms.TextBox()
        Me.TJ37 = New System.Windows.Forms.TextBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnMove = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.DbDataSet = New Lottery.dbDataSet()
        Me.JiangxiangBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.JiangxiangTableAdapter = New Lottery.dbDataSetTableAdapters.jiangxiangTableAdapter()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.LZhuangTai = New System.Windows.Forms.Label()
        Me.T119a = New System.Windows.Forms.RadioButton()
        Me.T119b = New System.Windows.Forms.RadioButton()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.T145, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.T102, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.T52, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.TJ18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TJ19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TJ20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DbDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.JiangxiangBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(8, 34)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(917, 256)
        Me.TabControl1.TabIndex = 133
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.T147)
        Me.TabPage1.Controls.Add(Me.T146)
        Me.TabPage1.Controls.Add(Me.Label115)
        Me.TabPage1.Controls.Add(Me.T145)
        Me.TabPage1.Controls.Add(Me.Label116)
        Me.TabPage1.Controls.Add(Me.Label114)
        Me.TabPage1.Controls.Add(Me.T144)
        Me.TabPage1.Controls.Add(Me.Label113)
        Me.TabPage1.Controls.Add(Me.Label110)
        Me.TabPage1.Controls.Add(Me.T121)
        Me.TabPage1.Controls.Add(Me.Label75)
        Me.TabPage1.Controls.Add(Me.T122)
        Me.TabPage1.Controls.Add(Me.Button7)
        Me.TabPage1.Controls.Add(Me.Label80)
        Me.TabPage1.Controls.Add(Me.T123)
        Me.TabPage1.Controls.Add(Me.Label81)
        Me.TabPage1.Controls.Add(Me.T124)
        Me.TabPage1.Controls.Add(Me.Label82)
        Me.TabPage1.Controls.Add(Me.T125)
        Me.TabPage1.Controls.Add(Me.Label83)
        Me.TabPage1.Controls.Add(Me.T126)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Button11)
        Me.TabPage1.Controls.Add(Me.T4)
        Me.TabPage1.Controls.Add(Me.T15)
        Me.TabPage1.Controls.Add(Me.T7)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.T6)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.T5)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.T14)
        Me.TabPage1.Controls.Add(Me.Button10)
        Me.TabPage1.Controls.Add(Me.Button9)
        Me.TabPage1.Controls.Add(Me.Label91)
        Me.TabPage1.Controls.Add(Me.T57)
        Me.TabPage1.Controls.Add(Me.Label60)
        Me.TabPage1.Controls.Add(Me.T58)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Label61)
        Me.TabPage1.Controls.Add(Me.T59)
        Me.TabPage1.Controls.Add(Me.Label62)
        Me.TabPage1.Controls.Add(Me.T60)
        Me.TabPage1.Controls.Add(Me.Label63)
        Me.TabPage1.Controls.Add(Me.T61)
        Me.TabPage1.Controls.Add(Me.Label64)
        Me.TabPage1.Controls.Add(Me.T62)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.T2)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.T3)
        Me.TabPage1.Controls.Add(Me.B2)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.T43)
        Me.TabPage1.Controls.Add(Me.T8)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.T42)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.T13)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.T16)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.B4)
        Me.TabPage1.Controls.Add(Me.T17)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.T20)
        Me.TabPage1.Controls.Add(Me.B21)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.T23)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.T24)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.T25)
        Me.TabPage1.Controls.Add(Me.B26)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.T28)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.T29)
        Me.TabPage1.Controls.Add(Me.T22)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(909, 230)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Basic setting"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'T147
        '
        Me.T147.AutoSize = True
        Me.T147.Location = New System.Drawing.Point(12, 66)
        Me.T147.Name = "T147"
        Me.T147.Size = New System.Drawing.Size(66, 16)
        Me.T147.TabIndex = 306
        Me.T147.Text = "Display"
        Me.T147.UseVisualStyleBackColor = True
        '
        'T146
        '
        Me.T146.AutoSize = True
        Me.T146.Location = New System.Drawing.Point(12, 42)
        Me.T146.Name = "T146"
        Me.T146.Size = New System.Drawing.Size(66, 16)
        Me.T146.TabIndex = 305
        Me.T146.Text = "Display"
        Me.T146.UseVisualStyleBackColor = True
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(840, 91)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(41, 12)
        Me.Label115.TabIndex = 304
        Me.Label115.Text = "second"
        '
        'T145
        '
        Me.T145.Location = New System.Drawing.Point(786, 89)
        Me.T145.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.T145.Name = "T145"
        Me.T145.Size = New System.Drawing.Size(45, 21)
        Me.T145.TabIndex = 303
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(601, 91)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(179, 12)
        Me.Label116.TabIndex = 302
        Me.Label116.Text = "Draw protection time interval"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(649, 36)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(77, 12)
        Me.Label114.TabIndex = 301
        Me.Label114.Text = "Rolling list"
        '
        'T144
        '
        Me.T144.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.T144.FormattingEnabled = True
        Me.T144.Items.AddRange(New Object() {"all", "surplus"})
        Me.T144.Location = New System.Drawing.Point(734, 33)
        Me.T144.Name = "T144"
        Me.T144.Size = New System.Drawing.Size(120, 20)
        Me.T144.TabIndex = 300
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(616, 64)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(215, 12)
        Me.Label113.TabIndex = 299
        Me.Label113.Text = "(from left blank for center pixels)"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(669, 210)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(215, 12)
        Me.Label110.TabIndex = 297
        Me.Label110.Text = "(from left blank for center pixels)"
        '
        'T121
        '
        Me.T121.AutoSize = True
        Me.T121.Location = New System.Drawing.Point(12, 205)
        Me.T121.Name = "T121"
        Me.T121.Size = New System.Drawing.Size(48, 16)
        Me.T121.TabIndex = 296
        Me.T121.Text = "Logo"
        Me.T121.UseVisualStyleBackColor = True
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(108, 208)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(53, 12)
        Me.Label75.TabIndex = 285
        Me.Label75.Text = "Logo pic"
        '
        'T122
        '
        Me.T122.Location = New System.Drawing.Point(167, 203)
        Me.T122.Name = "T122"
        Me.T122.Size = New System.Drawing.Size(103, 21)
        Me.T122.TabIndex = 286
        '
        'Button7
        '
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(276, 202)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(25, 25)
        Me.Button7.TabIndex = 287
        Me.ToolTip1.SetToolTip(Me.Button7, "设置抽奖按钮开始时显示的图片")
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(316, 210)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(35, 12)
        Me.Label80.TabIndex = 288
        Me.Label80.Text = "Width"
        '
        'T123
        '
        Me.T123.Location = New System.Drawing.Point(351, 206)
        Me.T123.Name = "T123"
        Me.T123.Size = New System.Drawing.Size(42, 21)
        Me.T123.TabIndex = 289
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(397, 209)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(41, 12)
        Me.Label81.TabIndex = 290
        Me.Label81.Text = "Height"
        '
        'T124
        '
        Me.T124.Location = New System.Drawing.Point(439, 205)
        Me.T124.Name = "T124"
        Me.T124.Size = New System.Drawing.Size(42, 21)
        Me.T124.TabIndex = 291
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(490, 210)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(23, 12)
        Me.Label82.TabIndex = 292
        Me.Label82.Text = "Top"
        '
        'T125
        '
        Me.T125.Location = New System.Drawing.Point(522, 205)
        Me.T125.Name = "T125"
        Me.T125.Size = New System.Drawing.Size(42, 21)
        Me.T125.TabIndex = 293
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(570, 209)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(29, 12)
        Me.Label83.TabIndex = 294
        Me.Label83.Text = "Left"
        '
        'T126
        '
        Me.T126.Location = New System.Drawing.Point(605, 204)
        Me.T126.Name = "T126"
        Me.T126.Size = New System.Drawing.Size(42, 21)
        Me.T126.TabIndex = 295
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(522, 146)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 12)
        Me.Label7.TabIndex = 195
        Me.Label7.Text = "Start Music"
        '
        'Button11
        '
        Me.Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Me.Button11.Location = New System.Drawing.Point(757, 139)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(25, 25)
        Me.Button11.TabIndex = 194
        Me.ToolTip1.SetToolTip(Me.Button11, "设置开启抽奖页面播放的音乐")
        Me.Button11.UseVisualStyleBackColor = True
        '
        'T4
        '
        Me.T4.Location = New System.Drawing.Point(603, 142)
        Me.T4.Name = "T4"
        Me.T4.Size = New System.Drawing.Size(141, 21)
        Me.T4.TabIndex = 193
        '
        'T15
        '
        Me.T15.Location = New System.Drawing.Point(634, 5)
        Me.T15.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.T15.Name = "T15"
        Me.T15.Size = New System.Drawing.Size(45, 21)
        Me.T15.TabIndex = 192
        Me.ToolTip1.SetToolTip(Me.T15, "the faster the number is, the faster")
        '
        'T7
        '
        Me.T7.Location = New System.Drawing.Point(618, 115)
        Me.T7.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.T7.Name = "T7"
        Me.T7.Size = New System.Drawing.Size(45, 21)
        Me.T7.TabIndex = 190
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(573, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 189
        Me.Label5.Text = "to"
        '
        'T6
        '
        Me.T6.Location = New System.Drawing.Point(520, 115)
        Me.T6.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.T6.Name = "T6"
        Me.T6.Size = New System.Drawing.Size(45, 21)
        Me.T6.TabIndex = 188
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(486, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 182
        Me.Label4.Text = "From"
        '
        'T5
        '
        Me.T5.AutoSize = True
        Me.T5.Location = New System.Drawing.Point(390, 120)
        Me.T5.Name = "T5"
        Me.T5.Size = New System.Drawing.Size(90, 16)
        Me.T5.TabIndex = 181
        Me.T5.Text = "Hide Number"
        Me.T5.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(307, 183)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 180
        Me.Label3.Text = "Stop pic"
        '
        'T14
        '
        Me.T14.Location = New System.Drawing.Point(366, 178)
        Me.T14.Name = "T14"
        Me.T14.Size = New System.Drawing.Size(103, 21)
        Me.T14.TabIndex = 178
        '
        'Button10
        '
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.Location = New System.Drawing.Point(475, 174)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(25, 25)
        Me.Button10.TabIndex = 179
        Me.ToolTip1.SetToolTip(Me.Button10, "设置抽奖按钮停止时显示的图片")
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.Location = New System.Drawing.Point(452, 140)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(25, 25)
        Me.Button9.TabIndex = 177
        Me.ToolTip1.SetToolTip(Me.Button9, "设置中奖时播放的音乐")
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(696, 6)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(23, 12)
        Me.Label91.TabIndex = 176
        Me.Label91.Text = "Way"
        '
        'T57
        '
        Me.T57.AutoSize = True
        Me.T57.Location = New System.Drawing.Point(12, 179)
        Me.T57.Name = "T57"
        Me.T57.Size = New System.Drawing.Size(90, 16)
        Me.T57.TabIndex = 175
        Me.T57.Text = "Draw button"
        Me.T57.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(108, 181)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(59, 12)
        Me.Label60.TabIndex = 116
        Me.Label60.Text = "Start pic"
        '
        'T58
        '
        Me.T58.Location = New System.Drawing.Point(167, 176)
        Me.T58.Name = "T58"
        Me.T58.Size = New System.Drawing.Size(103, 21)
        Me.T58.TabIndex = 117
        '
        'Button4
        '
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(276, 175)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(25, 25)
        Me.Button4.TabIndex = 118
        Me.ToolTip1.SetToolTip(Me.Button4, "设置抽奖按钮开始时显示的图片")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(518, 180)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(35, 12)
        Me.Label61.TabIndex = 119
        Me.Label61.Text = "Width"
        '
        'T59
        '
        Me.T59.Location = New System.Drawing.Point(553, 176)
        Me.T59.Name = "T59"
        Me.T59.Size = New System.Drawing.Size(42, 21)
        Me.T59.TabIndex = 120
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(604, 179)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(41, 12)
        Me.Label62.TabIndex = 121
        Me.Label62.Text = "Height"
        '
        'T60
        '
        Me.T60.Location = New System.Drawing.Point(646, 175)
        Me.T60.Name = "T60"
        Me.T60.Size = New System.Drawing.Size(42, 21)
        Me.T60.TabIndex = 122
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(689, 180)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(23, 12)
        Me.Label63.TabIndex = 123
        Me.Label63.Text = "Top"
        '
        'T61
        '
        Me.T61.Location = New System.Drawing.Point(724, 175)
        Me.T61.Name = "T61"
        Me.T61.Size = New System.Drawing.Size(42, 21)
        Me.T61.TabIndex = 124
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(772, 179)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(29, 12)
        Me.Label64.TabIndex = 125
        Me.Label64.Text = "Left"
        '
        'T62
        '
        Me.T62.Location = New System.Drawing.Point(807, 174)
        Me.T62.Name = "T62"
        Me.T62.Size = New System.Drawing.Size(42, 21)
        Me.T62.TabIndex = 126
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.Label20.Location = New System.Drawing.Point(10, 15)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 12)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "Mode"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(84, 91)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(235, 21)
        Me.TextBox1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Background"
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(329, 89)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 25)
        Me.Button1.TabIndex = 2
        Me.Button1.UseVisualStyleBackColor = True
        '
        'T2
        '
        Me.T2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.T2.FormattingEnabled = True
        Me.T2.Items.AddRange(New Object() {"Zoom", "None", "Tile", "Center", "Stretch"})
        Me.T2.Location = New System.Drawing.Point(390, 91)
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(68, 20)
        Me.T2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Draw List"
        '
        'T3
        '
        Me.T3.BackColor = System.Drawing.Color.PaleTurquoise
        Me.T3.Location = New System.Drawing.Point(71, 117)
        Me.T3.Name = "T3"
        Me.T3.Size = New System.Drawing.Size(248, 21)
        Me.T3.TabIndex = 5
        '
        'B2
        '
        Me.B2.Image = CType(resources.GetObject("B2.Image"), System.Drawing.Image)
        Me.B2.Location = New System.Drawing.Point(329, 115)
        Me.B2.Name = "B2"
        Me.B2.Size = New System.Drawing.Size(25, 25)
        Me.B2.TabIndex = 6
        Me.B2.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(237, 150)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 12)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Winning Music"
        '
        'T43
        '
        Me.T43.Location = New System.Drawing.Point(468, 3)
        Me.T43.Name = "T43"
        Me.T43.Size = New System.Drawing.Size(42, 21)
        Me.T43.TabIndex = 115
        '
        'T8
        '
        Me.T8.Location = New System.Drawing.Point(326, 143)
        Me.T8.Name = "T8"
        Me.T8.Size = New System.Drawing.Size(113, 21)
        Me.T8.TabIndex = 16
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(422, 8)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(41, 12)
        Me.Label31.TabIndex = 114
        Me.Label31.Text = "Height"
        '
        'T42
        '
        Me.T42.Location = New System.Drawing.Point(369, 5)
        Me.T42.Name = "T42"
        Me.T42.Size = New System.Drawing.Size(42, 21)
        Me.T42.TabIndex = 113
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(330, 10)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(35, 12)
        Me.Label44.TabIndex = 112
        Me.Label44.Text = "Width"
        '
        'T13
        '
        Me.T13.AutoSize = True
        Me.T13.Location = New System.Drawing.Point(220, 11)
        Me.T13.Name = "T13"
        Me.T13.Size = New System.Drawing.Size(90, 16)
        Me.T13.TabIndex = 37
        Me.T13.Text = "Full screen"
        Me.T13.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(523, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(107, 12)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "Draw scroll speed"
        '
        'T16
        '
        Me.T16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.T16.FormattingEnabled = True
        Me.T16.Items.AddRange(New Object() {"Repeated winning is not allowed", "Repeated winning"})
        Me.T16.Location = New System.Drawing.Point(720, 3)
        Me.T16.Name = "T16"
        Me.T16.Size = New System.Drawing.Size(186, 20)
        Me.T16.TabIndex = 42
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(13, 147)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(83, 12)
        Me.Label23.TabIndex = 43
        Me.Label23.Text = "Rolling Music"
        '
        'B4
        '
        Me.B4.Image = CType(resources.GetObject("B4.Image"), System.Drawing.Image)
        Me.B4.Location = New System.Drawing.Point(189, 141)
        Me.B4.Name = "B4"
        Me.B4.Size = New System.Drawing.Size(25, 25)
        Me.B4.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.B4, "设置抽奖滚动时播放的音乐")
        Me.B4.UseVisualStyleBackColor = True
        '
        'T17
        '
        Me.T17.Location = New System.Drawing.Point(102, 143)
        Me.T17.Name = "T17"
        Me.T17.Size = New System.Drawing.Size(81, 21)
        Me.T17.TabIndex = 45
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(84, 44)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(65, 12)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "Main Title"
        '
        'T20
        '
        Me.T20.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T20.Location = New System.Drawing.Point(155, 41)
        Me.T20.Name = "T20"
        Me.T20.Size = New System.Drawing.Size(229, 21)
        Me.T20.TabIndex = 51
        '
        'B21
        '
        Me.B21.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.B21.Image = CType(resources.GetObject("B21.Image"), System.Drawing.Image)
        Me.B21.Location = New System.Drawing.Point(394, 38)
        Me.B21.Name = "B21"
        Me.B21.Size = New System.Drawing.Size(25, 25)
        Me.B21.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.B21, "设置抽奖页面主标题的字体")
        Me.B21.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(438, 42)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(23, 12)
        Me.Label27.TabIndex = 57
        Me.Label27.Text = "Top"
        '
        'T23
        '
        Me.T23.Location = New System.Drawing.Point(473, 38)
        Me.T23.Name = "T23"
        Me.T23.Size = New System.Drawing.Size(42, 21)
        Me.T23.TabIndex = 58
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(521, 41)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 59
        Me.Label26.Text = "Left"
        '
        'T24
        '
        Me.T24.Location = New System.Drawing.Point(556, 39)
        Me.T24.Name = "T24"
        Me.T24.Size = New System.Drawing.Size(42, 21)
        Me.T24.TabIndex = 60
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(91, 67)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(53, 12)
        Me.Label30.TabIndex = 61
        Me.Label30.Text = "Subtitle"
        '
        'T25
        '
        Me.T25.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T25.Location = New System.Drawing.Point(155, 66)
        Me.T25.Name = "T25"
        Me.T25.Size = New System.Drawing.Size(229, 21)
        Me.T25.TabIndex = 62
        '
        'B26
        '
        Me.B26.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.B26.Image = CType(resources.GetObject("B26.Image"), System.Drawing.Image)
        Me.B26.Location = New System.Drawing.Point(394, 63)
        Me.B26.Name = "B26"
        Me.B26.Size = New System.Drawing.Size(25, 25)
        Me.B26.TabIndex = 63
        Me.ToolTip1.SetToolTip(Me.B26, "设置抽奖页面副标题的字体")
        Me.B26.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(438, 67)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(23, 12)
        Me.Label29.TabIndex = 65
        Me.Label29.Text = "Top"
        '
        'T28
        '
        Me.T28.Location = New System.Drawing.Point(473, 63)
        Me.T28.Name = "T28"
        Me.T28.Size = New System.Drawing.Size(42, 21)
        Me.T28.TabIndex = 66
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(521, 66)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 12)
        Me.Label28.TabIndex = 67
        Me.Label28.Text = "Left"
        '
        'T29
        '
        Me.T29.Location = New System.Drawing.Point(556, 64)
        Me.T29.Name = "T29"
        Me.T29.Size = New System.Drawing.Size(42, 21)
        Me.T29.TabIndex = 68
        '
        'T22
        '
        Me.T22.AutoSize = True
        Me.T22.Location = New System.Drawing.Point(40, 13)
        Me.T22.Name = "T22"
        Me.T22.Size = New System.Drawing.Size(174, 16)
        Me.T22.TabIndex = 69
        Me.T22.Text = "Start automatic operation"
        Me.T22.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.T141)
        Me.TabPage3.Controls.Add(Me.Label39)
        Me.TabPage3.Controls.Add(Me.T100)
        Me.TabPage3.Controls.Add(Me.T102)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.T83)
        Me.TabPage3.Controls.Add(Me.T77)
        Me.TabPage3.Controls.Add(Me.Label86)
        Me.TabPage3.Controls.Add(Me.T101)
        Me.TabPage3.Controls.Add(Me.T76)
        Me.TabPage3.Controls.Add(Me.T82)
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.TabPage3.Controls.Add(Me.T86)
        Me.TabPage3.Controls.Add(Me.Label72)
        Me.TabPage3.Controls.Add(Me.T87)
        Me.TabPage3.Controls.Add(Me.Label76)
        Me.TabPage3.Controls.Add(Me.T80)
        Me.TabPage3.Controls.Add(Me.Label77)
        Me.TabPage3.Controls.Add(Me.T81)
        Me.TabPage3.Controls.Add(Me.T79)
        Me.TabPage3.Controls.Add(Me.Label78)
        Me.TabPage3.Controls.Add(Me.T78)
        Me.TabPage3.Controls.Add(Me.Label79)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(909, 230)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Prompt setting"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'T141
        '
        Me.T141.AutoSize = True
        Me.T141.Location = New System.Drawing.Point(532, 36)
        Me.T141.Name = "T141"
        Me.T141.Size = New System.Drawing.Size(210, 16)
        Me.T141.TabIndex = 273
        Me.T141.Text = "More than 30 automatic shutdown"
        Me.T141.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(402, 60)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(107, 12)
        Me.Label39.TabIndex = 272
        Me.Label39.Text = "Rolling Direction"
        '
        'T100
        '
        Me.T100.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.T100.FormattingEnabled = True
        Me.T100.Items.AddRange(New Object() {"Horizontal right to left scrolling", "Scroll down vertically"})
        Me.T100.Location = New System.Drawing.Point(527, 58)
        Me.T100.Name = "T100"
        Me.T100.Size = New System.Drawing.Size(232, 20)
        Me.T100.TabIndex = 271
        '
        'T102
        '
        Me.T102.Location = New System.Drawing.Point(631, 107)
        Me.T102.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.T102.Name = "T102"
        Me.T102.Size = New System.Drawing.Size(45, 21)
        Me.T102.TabIndex = 270
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(245, 12)
        Me.Label8.TabIndex = 269
        Me.Label8.Text = "The winning list begins to display text:"
        '
        'T83
        '
        Me.T83.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T83.Image = CType(resources.GetObject("T83.Image"), System.Drawing.Image)
        Me.T83.Location = New System.Drawing.Point(267, 152)
        Me.T83.Name = "T83"
        Me.T83.Size = New System.Drawing.Size(25, 25)
        Me.T83.TabIndex = 268
        Me.ToolTip1.SetToolTip(Me.T83, "设置抽奖状态字体")
        Me.T83.UseVisualStyleBackColor = True
        '
        'T77
        '
        Me.T77.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T77.Image = CType(resources.GetObject("T77.Image"), System.Drawing.Image)
        Me.T77.Location = New System.Drawing.Point(14, 58)
        Me.T77.Name = "T77"
        Me.T77.Size = New System.Drawing.Size(25, 25)
        Me.T77.TabIndex = 267
        Me.ToolTip1.SetToolTip(Me.T77, "设置中奖列表字体")
        Me.T77.UseVisualStyleBackColor = True
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(530, 110)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(89, 12)
        Me.Label86.TabIndex = 262
        Me.Label86.Text = "Rolling speed:"
        '
        'T101
        '
        Me.T101.Location = New System.Drawing.Point(264, 106)
        Me.T101.Name = "T101"
        Me.T101.Size = New System.Drawing.Size(252, 21)
        Me.T101.TabIndex = 263
        '
        'T76
        '
        Me.T76.AutoSize = True
        Me.T76.Location = New System.Drawing.Point(15, 27)
        Me.T76.Name = "T76"
        Me.T76.Size = New System.Drawing.Size(240, 16)
        Me.T76.TabIndex = 239
        Me.T76.Text = "Whether to display a list of winners"
        Me.T76.UseVisualStyleBackColor = True
        '
        'T82
        '
        Me.T82.AutoSize = True
        Me.T82.Location = New System.Drawing.Point(15, 154)
        Me.T82.Name = "T82"
        Me.T82.Size = New System.Drawing.Size(246, 16)
        Me.T82.TabIndex = 238
        Me.T82.Text = "Whether to display the lottery status"
        Me.T82.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(298, 159)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(23, 12)
        Me.Label38.TabIndex = 234
        Me.Label38.Text = "Top"
        '
        'T86
        '
        Me.T86.Location = New System.Drawing.Point(333, 155)
        Me.T86.Name = "T86"
        Me.T86.Size = New System.Drawing.Size(42, 21)
        Me.T86.TabIndex = 235
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(381, 158)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(29, 12)
        Me.Label72.TabIndex = 236
        Me.Label72.Text = "Left"
        '
        'T87
        '
        Me.T87.Location = New System.Drawing.Point(416, 156)
        Me.T87.Name = "T87"
        Me.T87.Size = New System.Drawing.Size(42, 21)
        Me.T87.TabIndex = 237
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(223, 61)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(23, 12)
        Me.Label76.TabIndex = 223
        Me.Label76.Text = "Top"
        '
        'T80
        '
        Me.T80.Location = New System.Drawing.Point(258, 57)
        Me.T80.Name = "T80"
        Me.T80.Size = New System.Drawing.Size(42, 21)
        Me.T80.TabIndex = 224
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(306, 60)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(29, 12)
        Me.Label77.TabIndex = 225
        Me.Label77.Text = "Left"
        '
        'T81
        '
        Me.T81.Location = New System.Drawing.Point(341, 58)
        Me.T81.Name = "T81"
        Me.T81.Size = New System.Drawing.Size(42, 21)
        Me.T81.TabIndex = 226
        '
        'T79
        '
        Me.T79.Location = New System.Drawing.Point(169, 58)
        Me.T79.Name = "T79"
        Me.T79.Size = New System.Drawing.Size(42, 21)
        Me.T79.TabIndex = 222
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(130, 62)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(41, 12)
        Me.Label78.TabIndex = 221
        Me.Label78.Text = "Height"
        '
        'T78
        '
        Me.T78.Location = New System.Drawing.Point(84, 58)
        Me.T78.Name = "T78"
        Me.T78.Size = New System.Drawing.Size(42, 21)
        Me.T78.TabIndex = 220
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(45, 64)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(35, 12)
        Me.Label79.TabIndex = 219
        Me.Label79.Text = "Width"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label118)
        Me.TabPage2.Controls.Add(Me.T153)
        Me.TabPage2.Controls.Add(Me.T152)
        Me.TabPage2.Controls.Add(Me.T151)
        Me.TabPage2.Controls.Add(Me.T150)
        Me.TabPage2.Controls.Add(Me.T143)
        Me.TabPage2.Controls.Add(Me.Label102)
        Me.TabPage2.Controls.Add(Me.T142)
        Me.TabPage2.Controls.Add(Me.T127)
        Me.TabPage2.Controls.Add(Me.Label84)
        Me.TabPage2.Controls.Add(Me.T128)
        Me.TabPage2.Controls.Add(Me.Button8)
        Me.TabPage2.Controls.Add(Me.Label85)
        Me.TabPage2.Controls.Add(Me.T129)
        Me.TabPage2.Controls.Add(Me.Label87)
        Me.TabPage2.Controls.Add(Me.T130)
        Me.TabPage2.Controls.Add(Me.Label88)
        Me.TabPage2.Controls.Add(Me.T131)
        Me.TabPage2.Controls.Add(Me.Label89)
        Me.TabPage2.Controls.Add(Me.T132)
        Me.TabPage2.Controls.Add(Me.T94)
        Me.TabPage2.Controls.Add(Me.T93)
        Me.TabPage2.Controls.Add(Me.Label74)
        Me.TabPage2.Controls.Add(Me.T118)
        Me.TabPage2.Controls.Add(Me.Label40)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.T104)
        Me.TabPage2.Controls.Add(Me.T103)
        Me.TabPage2.Controls.Add(Me.T52)
        Me.TabPage2.Controls.Add(Me.Label58)
        Me.TabPage2.Controls.Add(Me.Label47)
        Me.TabPage2.Controls.Add(Me.T67)
        Me.TabPage2.Controls.Add(Me.T72)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.T68)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.T69)
        Me.TabPage2.Controls.Add(Me.Label50)
        Me.TabPage2.Controls.Add(Me.T9)
        Me.TabPage2.Controls.Add(Me.T10)
        Me.TabPage2.Controls.Add(Me.Label56)
        Me.TabPage2.Controls.Add(Me.T11)
        Me.TabPage2.Controls.Add(Me.Label57)
        Me.TabPage2.Controls.Add(Me.T12)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.T45)
        Me.TabPage2.Controls.Add(Me.T32)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.T33)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.T27)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.T50)
        Me.TabPage2.Controls.Add(Me.T51)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.T70)
        Me.TabPage2.Controls.Add(Me.Label46)
        Me.TabPage2.Controls.Add(Me.T71)
        Me.TabPage2.Controls.Add(Me.T98)
        Me.TabPage2.Controls.Add(Me.Label66)
        Me.TabPage2.Controls.Add(Me.T65)
        Me.TabPage2.Controls.Add(Me.Label67)
        Me.TabPage2.Controls.Add(Me.T66)
        Me.TabPage2.Controls.Add(Me.T64)
        Me.TabPage2.Controls.Add(Me.T63)
        Me.TabPage2.Controls.Add(Me.Label53)
        Me.TabPage2.Controls.Add(Me.T55)
        Me.TabPage2.Controls.Add(Me.Label54)
        Me.TabPage2.Controls.Add(Me.T56)
        Me.TabPage2.Controls.Add(Me.T54)
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.T53)
        Me.TabPage2.Controls.Add(Me.Label59)
        Me.TabPage2.Controls.Add(Me.Label52)
        Me.TabPage2.Controls.Add(Me.T49)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.T48)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.T47)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.T46)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(909, 230)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Draw result page settings"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(665, 86)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(215, 12)
        Me.Label118.TabIndex = 316
        Me.Label118.Text = "(from left blank for center pixels)"
        '
        'T153
        '
        Me.T153.AutoSize = True
        Me.T153.Location = New System.Drawing.Point(6, 135)
        Me.T153.Name = "T153"
        Me.T153.Size = New System.Drawing.Size(66, 16)
        Me.T153.TabIndex = 315
        Me.T153.Text = "Display"
        Me.T153.UseVisualStyleBackColor = True
        '
        'T152
        '
        Me.T152.AutoSize = True
        Me.T152.Location = New System.Drawing.Point(6, 109)
        Me.T152.Name = "T152"
        Me.T152.Size = New System.Drawing.Size(66, 16)
        Me.T152.TabIndex = 314
        Me.T152.Text = "Display"
        Me.T152.UseVisualStyleBackColor = True
        '
        'T151
        '
        Me.T151.AutoSize = True
        Me.T151.Location = New System.Drawing.Point(6, 87)
        Me.T151.Name = "T151"
        Me.T151.Size = New System.Drawing.Size(66, 16)
        Me.T151.TabIndex = 313
        Me.T151.Text = "Display"
        Me.T151.UseVisualStyleBackColor = True
        '
        'T150
        '
        Me.T150.AutoSize = True
        Me.T150.Location = New System.Drawing.Point(6, 58)
        Me.T150.Name = "T150"
        Me.T150.Size = New System.Drawing.Size(66, 16)
        Me.T150.TabIndex = 312
        Me.T150.Text = "Display"
        Me.T150.UseVisualStyleBackColor = True
        '
        'T143
        '
        Me.T143.AutoSize = True
        Me.T143.Location = New System.Drawing.Point(713, 160)
        Me.T143.Name = "T143"
        Me.T143.Size = New System.Drawing.Size(186, 16)
        Me.T143.TabIndex = 311
        Me.T143.Text = "Display according to Awards"
        Me.T143.UseVisualStyleBackColor = True
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(606, 7)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(293, 12)
        Me.Label102.TabIndex = 310
        Me.Label102.Text = "(can press the space to start / pause scrolling)"
        '
        'T142
        '
        Me.T142.AutoSize = True
        Me.T142.Location = New System.Drawing.Point(499, 7)
        Me.T142.Name = "T142"
        Me.T142.Size = New System.Drawing.Size(108, 16)
        Me.T142.TabIndex = 309
        Me.T142.Text = "Scroll display"
        Me.T142.UseVisualStyleBackColor = True
        '
        'T127
        '
        Me.T127.AutoSize = True
        Me.T127.Location = New System.Drawing.Point(7, 206)
        Me.T127.Name = "T127"
        Me.T127.Size = New System.Drawing.Size(66, 16)
        Me.T127.TabIndex = 308
        Me.T127.Text = "Display"
        Me.T127.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(103, 209)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(29, 12)
        Me.Label84.TabIndex = 297
        Me.Label84.Text = "Logo"
        '
        'T128
        '
        Me.T128.Location = New System.Drawing.Point(138, 204)
        Me.T128.Name = "T128"
        Me.T128.Size = New System.Drawing.Size(127, 21)
        Me.T128.TabIndex = 298
        '
        'Button8
        '
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.Location = New System.Drawing.Point(271, 203)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(25, 25)
        Me.Button8.TabIndex = 299
        Me.ToolTip1.SetToolTip(Me.Button8, "设置抽奖按钮开始时显示的图片")
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(311, 211)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(35, 12)
        Me.Label85.TabIndex = 300
        Me.Label85.Text = "Width"
        '
        'T129
        '
        Me.T129.Location = New System.Drawing.Point(346, 207)
        Me.T129.Name = "T129"
        Me.T129.Size = New System.Drawing.Size(42, 21)
        Me.T129.TabIndex = 301
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(394, 210)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(41, 12)
        Me.Label87.TabIndex = 302
        Me.Label87.Text = "Height"
        '
        'T130
        '
        Me.T130.Location = New System.Drawing.Point(437, 206)
        Me.T130.Name = "T130"
        Me.T130.Size = New System.Drawing.Size(42, 21)
        Me.T130.TabIndex = 303
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(482, 211)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(23, 12)
        Me.Label88.TabIndex = 304
        Me.Label88.Text = "Top"
        '
        'T131
        '
        Me.T131.Location = New System.Drawing.Point(517, 206)
        Me.T131.Name = "T131"
        Me.T131.Size = New System.Drawing.Size(42, 21)
        Me.T131.TabIndex = 305
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(565, 210)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(29, 12)
        Me.Label89.TabIndex = 306
        Me.Label89.Text = "Left"
        '
        'T132
        '
        Me.T132.Location = New System.Drawing.Point(600, 205)
        Me.T132.Name = "T132"
        Me.T132.Size = New System.Drawing.Size(42, 21)
        Me.T132.TabIndex = 307
        '
        'T94
        '
        Me.T94.AutoSize = True
        Me.T94.Location = New System.Drawing.Point(299, 7)
        Me.T94.Name = "T94"
        Me.T94.Size = New System.Drawing.Size(204, 16)
        Me.T94.TabIndex = 277
        Me.T94.Text = "Whether to display pop-up tips"
        Me.T94.UseVisualStyleBackColor = True
        '
        'T93
        '
        Me.T93.AutoSize = True
        Me.T93.Location = New System.Drawing.Point(5, 7)
        Me.T93.Name = "T93"
        Me.T93.Size = New System.Drawing.Size(294, 16)
        Me.T93.TabIndex = 276
        Me.T93.Text = "Whether to display the results of the lottery"
        Me.T93.UseVisualStyleBackColor = True
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(597, 182)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(263, 12)
        Me.Label74.TabIndex = 275
        Me.Label74.Text = "(can be suspended by the space bar rolling)"
        '
        'T118
        '
        Me.T118.AutoSize = True
        Me.T118.Location = New System.Drawing.Point(823, 33)
        Me.T118.Name = "T118"
        Me.T118.Size = New System.Drawing.Size(78, 16)
        Me.T118.TabIndex = 274
        Me.T118.Text = "Loop play"
        Me.T118.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(556, 32)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(107, 12)
        Me.Label40.TabIndex = 250
        Me.Label40.Text = "Background music:"
        '
        'Button5
        '
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(781, 26)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(25, 25)
        Me.Button5.TabIndex = 249
        Me.ToolTip1.SetToolTip(Me.Button5, "设置抽奖结果页背景音乐")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'T104
        '
        Me.T104.Location = New System.Drawing.Point(670, 29)
        Me.T104.Name = "T104"
        Me.T104.Size = New System.Drawing.Size(98, 21)
        Me.T104.TabIndex = 248
        '
        'T103
        '
        Me.T103.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T103.Image = CType(resources.GetObject("T103.Image"), System.Drawing.Image)
        Me.T103.Location = New System.Drawing.Point(84, 181)
        Me.T103.Name = "T103"
        Me.T103.Size = New System.Drawing.Size(25, 25)
        Me.T103.TabIndex = 247
        Me.ToolTip1.SetToolTip(Me.T103, "设置抽奖结果页中奖名单字体")
        Me.T103.UseVisualStyleBackColor = True
        '
        'T52
        '
        Me.T52.Location = New System.Drawing.Point(549, 178)
        Me.T52.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.T52.Name = "T52"
        Me.T52.Size = New System.Drawing.Size(45, 21)
        Me.T52.TabIndex = 246
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(459, 185)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(83, 12)
        Me.Label58.TabIndex = 245
        Me.Label58.Text = "Rolling speed"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(84, 110)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(71, 12)
        Me.Label47.TabIndex = 231
        Me.Label47.Text = "One content"
        '
        'T67
        '
        Me.T67.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T67.Location = New System.Drawing.Point(161, 105)
        Me.T67.Name = "T67"
        Me.T67.Size = New System.Drawing.Size(268, 21)
        Me.T67.TabIndex = 232
        '
        'T72
        '
        Me.T72.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T72.Image = CType(resources.GetObject("T72.Image"), System.Drawing.Image)
        Me.T72.Location = New System.Drawing.Point(439, 104)
        Me.T72.Name = "T72"
        Me.T72.Size = New System.Drawing.Size(25, 25)
        Me.T72.TabIndex = 233
        Me.ToolTip1.SetToolTip(Me.T72, "设置抽奖结果页内容一字体")
        Me.T72.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(483, 110)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(23, 12)
        Me.Label48.TabIndex = 234
        Me.Label48.Text = "Top"
        '
        'T68
        '
        Me.T68.Location = New System.Drawing.Point(518, 106)
        Me.T68.Name = "T68"
        Me.T68.Size = New System.Drawing.Size(42, 21)
        Me.T68.TabIndex = 235
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(566, 109)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(29, 12)
        Me.Label49.TabIndex = 236
        Me.Label49.Text = "Left"
        '
        'T69
        '
        Me.T69.Location = New System.Drawing.Point(601, 107)
        Me.T69.Name = "T69"
        Me.T69.Size = New System.Drawing.Size(42, 21)
        Me.T69.TabIndex = 237
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(85, 134)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(71, 12)
        Me.Label50.TabIndex = 238
        Me.Label50.Text = "Content two"
        '
        'T9
        '
        Me.T9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T9.Location = New System.Drawing.Point(161, 132)
        Me.T9.Name = "T9"
        Me.T9.Size = New System.Drawing.Size(268, 21)
        Me.T9.TabIndex = 239
        '
        'T10
        '
        Me.T10.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T10.Image = CType(resources.GetObject("T10.Image"), System.Drawing.Image)
        Me.T10.Location = New System.Drawing.Point(439, 130)
        Me.T10.Name = "T10"
        Me.T10.Size = New System.Drawing.Size(25, 25)
        Me.T10.TabIndex = 240
        Me.ToolTip1.SetToolTip(Me.T10, "设置抽奖结果页内容二字体")
        Me.T10.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(483, 134)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(23, 12)
        Me.Label56.TabIndex = 241
        Me.Label56.Text = "Top"
        '
        'T11
        '
        Me.T11.Location = New System.Drawing.Point(518, 130)
        Me.T11.Name = "T11"
        Me.T11.Size = New System.Drawing.Size(42, 21)
        Me.T11.TabIndex = 242
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(566, 133)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(29, 12)
        Me.Label57.TabIndex = 243
        Me.Label57.Text = "Left"
        '
        'T12
        '
        Me.T12.Location = New System.Drawing.Point(601, 131)
        Me.T12.Name = "T12"
        Me.T12.Size = New System.Drawing.Size(42, 21)
        Me.T12.TabIndex = 244
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(90, 60)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 217
        Me.Label9.Text = "main title"
        '
        'T45
        '
        Me.T45.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T45.Location = New System.Drawing.Point(161, 57)
        Me.T45.Name = "T45"
        Me.T45.Size = New System.Drawing.Size(268, 21)
        Me.T45.TabIndex = 218
        '
        'T32
        '
        Me.T32.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T32.Image = CType(resources.GetObject("T32.Image"), System.Drawing.Image)
        Me.T32.Location = New System.Drawing.Point(439, 54)
        Me.T32.Name = "T32"
        Me.T32.Size = New System.Drawing.Size(25, 25)
        Me.T32.TabIndex = 219
        Me.ToolTip1.SetToolTip(Me.T32, "设置抽奖结果页主标题字体")
        Me.T32.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(483, 58)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 12)
        Me.Label10.TabIndex = 220
        Me.Label10.Text = "Top"
        '
        'T33
        '
        Me.T33.Location = New System.Drawing.Point(518, 54)
        Me.T33.Name = "T33"
        Me.T33.Size = New System.Drawing.Size(42, 21)
        Me.T33.TabIndex = 221
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(566, 57)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(29, 12)
        Me.Label21.TabIndex = 222
        Me.Label21.Text = "Left"
        '
        'T27
        '
        Me.T27.Location = New System.Drawing.Point(601, 55)
        Me.T27.Name = "T27"
        Me.T27.Size = New System.Drawing.Size(42, 21)
        Me.T27.TabIndex = 223
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(102, 85)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 12)
        Me.Label32.TabIndex = 224
        Me.Label32.Text = "subtitle"
        '
        'T50
        '
        Me.T50.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T50.Location = New System.Drawing.Point(161, 82)
        Me.T50.Name = "T50"
        Me.T50.Size = New System.Drawing.Size(268, 21)
        Me.T50.TabIndex = 225
        '
        'T51
        '
        Me.T51.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T51.Image = CType(resources.GetObject("T51.Image"), System.Drawing.Image)
        Me.T51.Location = New System.Drawing.Point(439, 79)
        Me.T51.Name = "T51"
        Me.T51.Size = New System.Drawing.Size(25, 25)
        Me.T51.TabIndex = 226
        Me.ToolTip1.SetToolTip(Me.T51, "设置抽奖结果页副标题字体")
        Me.T51.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(483, 86)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(23, 12)
        Me.Label33.TabIndex = 227
        Me.Label33.Text = "Top"
        '
        'T70
        '
        Me.T70.Location = New System.Drawing.Point(518, 82)
        Me.T70.Name = "T70"
        Me.T70.Size = New System.Drawing.Size(42, 21)
        Me.T70.TabIndex = 228
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(566, 85)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(29, 12)
        Me.Label46.TabIndex = 229
        Me.Label46.Text = "Left"
        '
        'T71
        '
        Me.T71.Location = New System.Drawing.Point(601, 83)
        Me.T71.Name = "T71"
        Me.T71.Size = New System.Drawing.Size(42, 21)
        Me.T71.TabIndex = 230
        '
        'T98
        '
        Me.T98.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.T98.FormattingEnabled = True
        Me.T98.Items.AddRange(New Object() {"Zoom", "None", "Tile", "Center", "Stretch"})
        Me.T98.Location = New System.Drawing.Point(484, 29)
        Me.T98.Name = "T98"
        Me.T98.Size = New System.Drawing.Size(68, 20)
        Me.T98.TabIndex = 216
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(173, 164)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(23, 12)
        Me.Label66.TabIndex = 200
        Me.Label66.Text = "Top"
        '
        'T65
        '
        Me.T65.Location = New System.Drawing.Point(208, 160)
        Me.T65.Name = "T65"
        Me.T65.Size = New System.Drawing.Size(42, 21)
        Me.T65.TabIndex = 201
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(256, 163)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(29, 12)
        Me.Label67.TabIndex = 202
        Me.Label67.Text = "Left"
        '
        'T66
        '
        Me.T66.Location = New System.Drawing.Point(291, 161)
        Me.T66.Name = "T66"
        Me.T66.Size = New System.Drawing.Size(42, 21)
        Me.T66.TabIndex = 203
        '
        'T64
        '
        Me.T64.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T64.Image = CType(resources.GetObject("T64.Image"), System.Drawing.Image)
        Me.T64.Location = New System.Drawing.Point(142, 157)
        Me.T64.Name = "T64"
        Me.T64.Size = New System.Drawing.Size(25, 25)
        Me.T64.TabIndex = 199
        Me.ToolTip1.SetToolTip(Me.T64, "设置抽奖结果页抽奖日期字体")
        Me.T64.UseVisualStyleBackColor = True
        '
        'T63
        '
        Me.T63.AutoSize = True
        Me.T63.Location = New System.Drawing.Point(6, 161)
        Me.T63.Name = "T63"
        Me.T63.Size = New System.Drawing.Size(126, 16)
        Me.T63.TabIndex = 198
        Me.T63.Text = "Display draw date"
        Me.T63.UseVisualStyleBackColor = True
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(291, 185)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(23, 12)
        Me.Label53.TabIndex = 194
        Me.Label53.Text = "Top"
        '
        'T55
        '
        Me.T55.Location = New System.Drawing.Point(326, 181)
        Me.T55.Name = "T55"
        Me.T55.Size = New System.Drawing.Size(42, 21)
        Me.T55.TabIndex = 195
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(374, 184)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(29, 12)
        Me.Label54.TabIndex = 196
        Me.Label54.Text = "Left"
        '
        'T56
        '
        Me.T56.Location = New System.Drawing.Point(409, 181)
        Me.T56.Name = "T56"
        Me.T56.Size = New System.Drawing.Size(42, 21)
        Me.T56.TabIndex = 197
        '
        'T54
        '
        Me.T54.Location = New System.Drawing.Point(243, 181)
        Me.T54.Name = "T54"
        Me.T54.Size = New System.Drawing.Size(42, 21)
        Me.T54.TabIndex = 193
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(200, 187)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(41, 12)
        Me.Label55.TabIndex = 192
        Me.Label55.Text = "Height"
        '
        'T53
        '
        Me.T53.Location = New System.Drawing.Point(152, 182)
        Me.T53.Name = "T53"
        Me.T53.Size = New System.Drawing.Size(42, 21)
        Me.T53.TabIndex = 191
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(115, 187)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(35, 12)
        Me.Label59.TabIndex = 190
        Me.Label59.Text = "Width"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 186)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(77, 12)
        Me.Label52.TabIndex = 188
        Me.Label52.Text = "Draw result:"
        '
        'T49
        '
        Me.T49.Location = New System.Drawing.Point(355, 29)
        Me.T49.Name = "T49"
        Me.T49.Size = New System.Drawing.Size(93, 21)
        Me.T49.TabIndex = 180
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(284, 33)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(65, 12)
        Me.Label36.TabIndex = 181
        Me.Label36.Text = "background"
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(452, 25)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(25, 25)
        Me.Button2.TabIndex = 182
        Me.ToolTip1.SetToolTip(Me.Button2, "设置抽奖结果页背景图片")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'T48
        '
        Me.T48.Location = New System.Drawing.Point(237, 27)
        Me.T48.Name = "T48"
        Me.T48.Size = New System.Drawing.Size(42, 21)
        Me.T48.TabIndex = 179
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(193, 33)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(41, 12)
        Me.Label34.TabIndex = 178
        Me.Label34.Text = "Height"
        '
        'T47
        '
        Me.T47.Location = New System.Drawing.Point(147, 28)
        Me.T47.Name = "T47"
        Me.T47.Size = New System.Drawing.Size(42, 21)
        Me.T47.TabIndex = 177
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(105, 35)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(35, 12)
        Me.Label35.TabIndex = 176
        Me.Label35.Text = "Width"
        '
        'T46
        '
        Me.T46.AutoSize = True
        Me.T46.Location = New System.Drawing.Point(6, 34)
        Me.T46.Name = "T46"
        Me.T46.Size = New System.Drawing.Size(90, 16)
        Me.T46.TabIndex = 175
        Me.T46.Text = "Full screen"
        Me.T46.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label119)
        Me.TabPage4.Controls.Add(Me.T149)
        Me.TabPage4.Controls.Add(Me.T148)
        Me.TabPage4.Controls.Add(Me.T133)
        Me.TabPage4.Controls.Add(Me.Label92)
        Me.TabPage4.Controls.Add(Me.T134)
        Me.TabPage4.Controls.Add(Me.Button13)
        Me.TabPage4.Controls.Add(Me.Label98)
        Me.TabPage4.Controls.Add(Me.T135)
        Me.TabPage4.Controls.Add(Me.Label99)
        Me.TabPage4.Controls.Add(Me.T136)
        Me.TabPage4.Controls.Add(Me.Label100)
        Me.TabPage4.Controls.Add(Me.T137)
        Me.TabPage4.Controls.Add(Me.Label101)
        Me.TabPage4.Controls.Add(Me.T138)
        Me.TabPage4.Controls.Add(Me.T117)
        Me.TabPage4.Controls.Add(Me.Label45)
        Me.TabPage4.Controls.Add(Me.Button3)
        Me.TabPage4.Controls.Add(Me.T108)
        Me.TabPage4.Controls.Add(Me.Label51)
        Me.TabPage4.Controls.Add(Me.T109)
        Me.TabPage4.Controls.Add(Me.T110)
        Me.TabPage4.Controls.Add(Me.Label65)
        Me.TabPage4.Controls.Add(Me.T111)
        Me.TabPage4.Controls.Add(Me.Label68)
        Me.TabPage4.Controls.Add(Me.T112)
        Me.TabPage4.Controls.Add(Me.Label69)
        Me.TabPage4.Controls.Add(Me.T113)
        Me.TabPage4.Controls.Add(Me.T114)
        Me.TabPage4.Controls.Add(Me.Label70)
        Me.TabPage4.Controls.Add(Me.T115)
        Me.TabPage4.Controls.Add(Me.Label71)
        Me.TabPage4.Controls.Add(Me.T116)
        Me.TabPage4.Controls.Add(Me.T107)
        Me.TabPage4.Controls.Add(Me.T106)
        Me.TabPage4.Controls.Add(Me.Label73)
        Me.TabPage4.Controls.Add(Me.Button12)
        Me.TabPage4.Controls.Add(Me.T105)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(909, 230)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Draw cover set"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(665, 113)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(215, 12)
        Me.Label119.TabIndex = 311
        Me.Label119.Text = "(from left blank for center pixels)"
        '
        'T149
        '
        Me.T149.AutoSize = True
        Me.T149.Location = New System.Drawing.Point(10, 109)
        Me.T149.Name = "T149"
        Me.T149.Size = New System.Drawing.Size(66, 16)
        Me.T149.TabIndex = 310
        Me.T149.Text = "Display"
        Me.T149.UseVisualStyleBackColor = True
        '
        'T148
        '
        Me.T148.AutoSize = True
        Me.T148.Location = New System.Drawing.Point(10, 87)
        Me.T148.Name = "T148"
        Me.T148.Size = New System.Drawing.Size(66, 16)
        Me.T148.TabIndex = 309
        Me.T148.Text = "Display"
        Me.T148.UseVisualStyleBackColor = True
        '
        'T133
        '
        Me.T133.AutoSize = True
        Me.T133.Location = New System.Drawing.Point(12, 140)
        Me.T133.Name = "T133"
        Me.T133.Size = New System.Drawing.Size(66, 16)
        Me.T133.TabIndex = 308
        Me.T133.Text = "Display"
        Me.T133.UseVisualStyleBackColor = True
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(129, 144)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(29, 12)
        Me.Label92.TabIndex = 297
        Me.Label92.Text = "Logo"
        '
        'T134
        '
        Me.T134.Location = New System.Drawing.Point(167, 138)
        Me.T134.Name = "T134"
        Me.T134.Size = New System.Drawing.Size(103, 21)
        Me.T134.TabIndex = 298
        '
        'Button13
        '
        Me.Button13.Image = CType(resources.GetObject("Button13.Image"), System.Drawing.Image)
        Me.Button13.Location = New System.Drawing.Point(276, 137)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(25, 25)
        Me.Button13.TabIndex = 299
        Me.ToolTip1.SetToolTip(Me.Button13, "设置抽奖按钮开始时显示的图片")
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(311, 145)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(35, 12)
        Me.Label98.TabIndex = 300
        Me.Label98.Text = "Width"
        '
        'T135
        '
        Me.T135.Location = New System.Drawing.Point(348, 141)
        Me.T135.Name = "T135"
        Me.T135.Size = New System.Drawing.Size(42, 21)
        Me.T135.TabIndex = 301
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(394, 144)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(41, 12)
        Me.Label99.TabIndex = 302
        Me.Label99.Text = "Height"
        '
        'T136
        '
        Me.T136.Location = New System.Drawing.Point(438, 140)
        Me.T136.Name = "T136"
        Me.T136.Size = New System.Drawing.Size(42, 21)
        Me.T136.TabIndex = 303
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(487, 145)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(23, 12)
        Me.Label100.TabIndex = 304
        Me.Label100.Text = "Top"
        '
        'T137
        '
        Me.T137.Location = New System.Drawing.Point(522, 140)
        Me.T137.Name = "T137"
        Me.T137.Size = New System.Drawing.Size(42, 21)
        Me.T137.TabIndex = 305
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(570, 144)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(29, 12)
        Me.Label101.TabIndex = 306
        Me.Label101.Text = "Left"
        '
        'T138
        '
        Me.T138.Location = New System.Drawing.Point(605, 139)
        Me.T138.Name = "T138"
        Me.T138.Size = New System.Drawing.Size(42, 21)
        Me.T138.TabIndex = 307
        '
        'T117
        '
        Me.T117.AutoSize = True
        Me.T117.Location = New System.Drawing.Point(666, 45)
        Me.T117.Name = "T117"
        Me.T117.Size = New System.Drawing.Size(78, 16)
        Me.T117.TabIndex = 273
        Me.T117.Text = "Loop play"
        Me.T117.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(363, 50)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(101, 12)
        Me.Label45.TabIndex = 272
        Me.Label45.Text = "background music"
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(623, 40)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(25, 25)
        Me.Button3.TabIndex = 271
        Me.ToolTip1.SetToolTip(Me.Button3, "设置抽奖结果页背景音乐")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'T108
        '
        Me.T108.Location = New System.Drawing.Point(469, 43)
        Me.T108.Name = "T108"
        Me.T108.Size = New System.Drawing.Size(141, 21)
        Me.T108.TabIndex = 270
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(96, 88)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(65, 12)
        Me.Label51.TabIndex = 256
        Me.Label51.Text = "main title"
        '
        'T109
        '
        Me.T109.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T109.Location = New System.Drawing.Point(167, 85)
        Me.T109.Name = "T109"
        Me.T109.Size = New System.Drawing.Size(266, 21)
        Me.T109.TabIndex = 257
        '
        'T110
        '
        Me.T110.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T110.Image = CType(resources.GetObject("T110.Image"), System.Drawing.Image)
        Me.T110.Location = New System.Drawing.Point(443, 82)
        Me.T110.Name = "T110"
        Me.T110.Size = New System.Drawing.Size(25, 25)
        Me.T110.TabIndex = 258
        Me.ToolTip1.SetToolTip(Me.T110, "设置抽奖结果页主标题字体")
        Me.T110.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(487, 86)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(23, 12)
        Me.Label65.TabIndex = 259
        Me.Label65.Text = "Top"
        '
        'T111
        '
        Me.T111.Location = New System.Drawing.Point(522, 82)
        Me.T111.Name = "T111"
        Me.T111.Size = New System.Drawing.Size(42, 21)
        Me.T111.TabIndex = 260
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(570, 85)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(29, 12)
        Me.Label68.TabIndex = 261
        Me.Label68.Text = "Left"
        '
        'T112
        '
        Me.T112.Location = New System.Drawing.Point(605, 83)
        Me.T112.Name = "T112"
        Me.T112.Size = New System.Drawing.Size(42, 21)
        Me.T112.TabIndex = 262
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(105, 113)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(53, 12)
        Me.Label69.TabIndex = 263
        Me.Label69.Text = "subtitle"
        '
        'T113
        '
        Me.T113.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T113.Location = New System.Drawing.Point(167, 110)
        Me.T113.Name = "T113"
        Me.T113.Size = New System.Drawing.Size(266, 21)
        Me.T113.TabIndex = 264
        '
        'T114
        '
        Me.T114.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.T114.Image = CType(resources.GetObject("T114.Image"), System.Drawing.Image)
        Me.T114.Location = New System.Drawing.Point(443, 107)
        Me.T114.Name = "T114"
        Me.T114.Size = New System.Drawing.Size(25, 25)
        Me.T114.TabIndex = 265
        Me.ToolTip1.SetToolTip(Me.T114, "设置抽奖结果页副标题字体")
        Me.T114.UseVisualStyleBackColor = True
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(487, 111)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(23, 12)
        Me.Label70.TabIndex = 266
        Me.Label70.Text = "Top"
        '
        'T115
        '
        Me.T115.Location = New System.Drawing.Point(522, 107)
        Me.T115.Name = "T115"
        Me.T115.Size = New System.Drawing.Size(42, 21)
        Me.T115.TabIndex = 267
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(570, 110)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(29, 12)
        Me.Label71.TabIndex = 268
        Me.Label71.Text = "Left"
        '
        'T116
        '
        Me.T116.Location = New System.Drawing.Point(605, 108)
        Me.T116.Name = "T116"
        Me.T116.Size = New System.Drawing.Size(42, 21)
        Me.T116.TabIndex = 269
        '
        'T107
        '
        Me.T107.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.T107.FormattingEnabled = True
        Me.T107.Items.AddRange(New Object() {"Zoom", "None", "Tile", "Center", "Stretch"})
        Me.T107.Location = New System.Drawing.Point(272, 47)
        Me.T107.Name = "T107"
        Me.T107.Size = New System.Drawing.Size(68, 20)
        Me.T107.TabIndex = 255
        '
        'T106
        '
        Me.T106.Location = New System.Drawing.Point(99, 47)
        Me.T106.Name = "T106"
        Me.T106.Size = New System.Drawing.Size(127, 21)
        Me.T106.TabIndex = 252
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(10, 50)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(65, 12)
        Me.Label73.TabIndex = 253
        Me.Label73.Text = "background"
        '
        'Button12
        '
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.Location = New System.Drawing.Point(235, 43)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(25, 25)
        Me.Button12.TabIndex = 254
        Me.ToolTip1.SetToolTip(Me.Button12, "设置抽奖结果页背景图片")
        Me.Button12.UseVisualStyleBackColor = True
        '
        'T105
        '
        Me.T105.AutoSize = True
        Me.T105.Location = New System.Drawing.Point(10, 20)
        Me.T105.Name = "T105"
        Me.T105.Size = New System.Drawing.Size(198, 16)
        Me.T105.TabIndex = 251
        Me.T105.Text = "Start display draw cover page"
        Me.T105.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(65, 63)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(146, 292)
        Me.ListBox1.TabIndex = 134
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.btnAdd)
        Me.GroupBox1.Controls.Add(Me.btnMove)
        Me.GroupBox1.Controls.Add(Me.btnDown)
        Me.GroupBox1.Controls.Add(Me.btnUp)
        Me.GroupBox1.Controls.Add(Me.ListBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 296)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(895, 394)
        Me.GroupBox1.TabIndex = 135
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Award Setting"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(20, 95)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(19, 260)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 237
        Me.PictureBox1.TabStop = False
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(8, 17)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(53, 84)
        Me.Label43.TabIndex = 236
        Me.Label43.Text = "The order of the lottery" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "From low to high"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label111)
        Me.GroupBox3.Controls.Add(Me.TJ35)
        Me.GroupBox3.Controls.Add(Me.TJ42)
        Me.GroupBox3.Controls.Add(Me.TJ45)
        Me.GroupBox3.Controls.Add(Me.TJ44)
        Me.GroupBox3.Controls.Add(Me.Label42)
        Me.GroupBox3.Controls.Add(Me.TJ43)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.Controls.Add(Me.TJ0)
        Me.GroupBox3.Controls.Add(Me.Label108)
        Me.GroupBox3.Controls.Add(Me.TJ12)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.TJ1)
        Me.GroupBox3.Controls.Add(Me.TJ13)
        Me.GroupBox3.Controls.Add(Me.TJ22)
        Me.GroupBox3.Controls.Add(Me.TJ15)
        Me.GroupBox3.Controls.Add(Me.Label93)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.TJ23)
        Me.GroupBox3.Controls.Add(Me.TJ14)
        Me.GroupBox3.Controls.Add(Me.Label94)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.TJ16)
        Me.GroupBox3.Controls.Add(Me.TJ18)
        Me.GroupBox3.Controls.Add(Me.Label90)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.TJ17)
        Me.GroupBox3.Controls.Add(Me.TJ19)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.TJ21)
        Me.GroupBox3.Controls.Add(Me.TJ20)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Location = New System.Drawing.Point(222, 20)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(667, 203)
        Me.GroupBox3.TabIndex = 235
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Award Name / List Settings"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(349, 69)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(215, 12)
        Me.Label111.TabIndex = 236
        Me.Label111.Text = "(from left blank for center pixels)"
        '
        'TJ35
        '
        Me.TJ35.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TJ35.FormattingEnabled = True
        Me.TJ35.Items.AddRange(New Object() {"Left", "Right", "Center"})
        Me.TJ35.Location = New System.Drawing.Point(300, 130)
        Me.TJ35.Name = "TJ35"
        Me.TJ35.Size = New System.Drawing.Size(73, 20)
        Me.TJ35.TabIndex = 216
        '
        'TJ42
        '
        Me.TJ42.AutoSize = True
        Me.TJ42.Location = New System.Drawing.Point(534, 131)
        Me.TJ42.Name = "TJ42"
        Me.TJ42.Size = New System.Drawing.Size(132, 16)
        Me.TJ42.TabIndex = 215
        Me.TJ42.Text = "Display photo name"
        Me.TJ42.UseVisualStyleBackColor = True
        '
        'TJ45
        '
        Me.TJ45.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TJ45.FormattingEnabled = True
        Me.TJ45.Items.AddRange(New Object() {"Proportional display", "Fixed size", "Original image cutting", "Center cut"})
        Me.TJ45.Location = New System.Drawing.Point(276, 167)
        Me.TJ45.Name = "TJ45"
        Me.TJ45.Size = New System.Drawing.Size(186, 20)
        Me.TJ45.TabIndex = 214
        '
        'TJ44
        '
        Me.TJ44.Location = New System.Drawing.Point(215, 168)
        Me.TJ44.Name = "TJ44"
        Me.TJ44.Size = New System.Drawing.Size(42, 21)
        Me.TJ44.TabIndex = 213
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(147, 172)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(71, 12)
        Me.Label42.TabIndex = 212
        Me.Label42.Text = "Pic height:"
        '
        'TJ43
        '
        Me.TJ43.Location = New System.Drawing.Point(94, 168)
        Me.TJ43.Name = "TJ43"
        Me.TJ43.Size = New System.Drawing.Size(42, 21)
        Me.TJ43.TabIndex = 211
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(26, 172)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(65, 12)
        Me.Label41.TabIndex = 210
        Me.Label41.Text = "Pic width:"
        '
        'TJ0
        '
        Me.TJ0.Location = New System.Drawing.Point(602, 20)
        Me.TJ0.Name = "TJ0"
        Me.TJ0.Size = New System.Drawing.Size(42, 21)
        Me.TJ0.TabIndex = 209
        Me.TJ0.Visible = False
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(567, 23)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(29, 12)
        Me.Label108.TabIndex = 208
        Me.Label108.Text = "ID："
        Me.Label108.Visible = False
        '
        'TJ12
        '
        Me.TJ12.AutoSize = True
        Me.TJ12.Location = New System.Drawing.Point(14, 34)
        Me.TJ12.Name = "TJ12"
        Me.TJ12.Size = New System.Drawing.Size(66, 16)
        Me.TJ12.TabIndex = 207
        Me.TJ12.Text = "Display"
        Me.TJ12.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(94, 36)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(71, 12)
        Me.Label12.TabIndex = 141
        Me.Label12.Text = "Award name:"
        '
        'TJ1
        '
        Me.TJ1.Location = New System.Drawing.Point(172, 32)
        Me.TJ1.Name = "TJ1"
        Me.TJ1.Size = New System.Drawing.Size(95, 21)
        Me.TJ1.TabIndex = 142
        Me.ToolTip1.SetToolTip(Me.TJ1, "设置奖项名称字体")
        '
        'TJ13
        '
        Me.TJ13.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.TJ13.Image = CType(resources.GetObject("TJ13.Image"), System.Drawing.Image)
        Me.TJ13.Location = New System.Drawing.Point(273, 29)
        Me.TJ13.Name = "TJ13"
        Me.TJ13.Size = New System.Drawing.Size(25, 25)
        Me.TJ13.TabIndex = 177
        Me.ToolTip1.SetToolTip(Me.TJ13, "设置当前奖项名称的字体")
        Me.TJ13.UseVisualStyleBackColor = True
        '
        'TJ22
        '
        Me.TJ22.Location = New System.Drawing.Point(104, 131)
        Me.TJ22.Name = "TJ22"
        Me.TJ22.Size = New System.Drawing.Size(42, 21)
        Me.TJ22.TabIndex = 197
        '
        'TJ15
        '
        Me.TJ15.Location = New System.Drawing.Point(456, 32)
        Me.TJ15.Name = "TJ15"
        Me.TJ15.Size = New System.Drawing.Size(42, 21)
        Me.TJ15.TabIndex = 181
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(152, 136)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(89, 12)
        Me.Label93.TabIndex = 198
        Me.Label93.Text = "Left interval:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(409, 35)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 180
        Me.Label14.Text = "Left"
        '
        'TJ23
        '
        Me.TJ23.Location = New System.Drawing.Point(247, 130)
        Me.TJ23.Name = "TJ23"
        Me.TJ23.Size = New System.Drawing.Size(42, 21)
        Me.TJ23.TabIndex = 199
        '
        'TJ14
        '
        Me.TJ14.Location = New System.Drawing.Point(353, 32)
        Me.TJ14.Name = "TJ14"
        Me.TJ14.Size = New System.Drawing.Size(42, 21)
        Me.TJ14.TabIndex = 179
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(8, 136)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(95, 12)
        Me.Label94.TabIndex = 195
        Me.Label94.Text = "Upper interval:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(313, 36)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(23, 12)
        Me.Label13.TabIndex = 178
        Me.Label13.Text = "Top"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(182, 69)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(23, 12)
        Me.Label24.TabIndex = 191
        Me.Label24.Text = "Top"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(113, 12)
        Me.Label15.TabIndex = 182
        Me.Label15.Text = "Number of winners:"
        '
        'TJ16
        '
        Me.TJ16.Location = New System.Drawing.Point(210, 66)
        Me.TJ16.Name = "TJ16"
        Me.TJ16.Size = New System.Drawing.Size(42, 21)
        Me.TJ16.TabIndex = 192
        '
        'TJ18
        '
        Me.TJ18.BackColor = System.Drawing.Color.PaleTurquoise
        Me.TJ18.Location = New System.Drawing.Point(132, 102)
        Me.TJ18.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.TJ18.Name = "TJ18"
        Me.TJ18.Size = New System.Drawing.Size(45, 21)
        Me.TJ18.TabIndex = 183
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(258, 69)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(29, 12)
        Me.Label90.TabIndex = 193
        Me.Label90.Text = "Left"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(183, 104)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(119, 12)
        Me.Label16.TabIndex = 184
        Me.Label16.Text = "Winning per screen:"
        '
        'TJ17
        '
        Me.TJ17.Location = New System.Drawing.Point(293, 64)
        Me.TJ17.Name = "TJ17"
        Me.TJ17.Size = New System.Drawing.Size(42, 21)
        Me.TJ17.TabIndex = 194
        '
        'TJ19
        '
        Me.TJ19.BackColor = System.Drawing.Color.PaleTurquoise
        Me.TJ19.Location = New System.Drawing.Point(303, 102)
        Me.TJ19.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.TJ19.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TJ19.Name = "TJ19"
        Me.TJ19.Size = New System.Drawing.Size(45, 21)
        Me.TJ19.TabIndex = 185
        Me.TJ19.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(15, 69)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(161, 12)
        Me.Label19.TabIndex = 190
        Me.Label19.Text = "List of winning positions:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(361, 104)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(161, 12)
        Me.Label17.TabIndex = 186
        Me.Label17.Text = "Display number of columns:"
        '
        'TJ21
        '
        Me.TJ21.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.TJ21.Image = CType(resources.GetObject("TJ21.Image"), System.Drawing.Image)
        Me.TJ21.Location = New System.Drawing.Point(498, 126)
        Me.TJ21.Name = "TJ21"
        Me.TJ21.Size = New System.Drawing.Size(25, 25)
        Me.TJ21.TabIndex = 189
        Me.ToolTip1.SetToolTip(Me.TJ21, "设置当前奖项中奖名单的字体")
        Me.TJ21.UseVisualStyleBackColor = True
        '
        'TJ20
        '
        Me.TJ20.BackColor = System.Drawing.Color.PaleTurquoise
        Me.TJ20.Location = New System.Drawing.Point(528, 102)
        Me.TJ20.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.TJ20.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TJ20.Name = "TJ20"
        Me.TJ20.Size = New System.Drawing.Size(45, 21)
        Me.TJ20.TabIndex = 187
        Me.TJ20.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(384, 133)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(113, 12)
        Me.Label18.TabIndex = 188
        Me.Label18.Text = "Winning list font:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label109)
        Me.GroupBox2.Controls.Add(Me.Button14)
        Me.GroupBox2.Controls.Add(Me.TJ24)
        Me.GroupBox2.Controls.Add(Me.Label106)
        Me.GroupBox2.Controls.Add(Me.Label95)
        Me.GroupBox2.Controls.Add(Me.TJ38)
        Me.GroupBox2.Controls.Add(Me.TJ25)
        Me.GroupBox2.Controls.Add(Me.Label107)
        Me.GroupBox2.Controls.Add(Me.TJ26)
        Me.GroupBox2.Controls.Add(Me.TJ39)
        Me.GroupBox2.Controls.Add(Me.TJ28)
        Me.GroupBox2.Controls.Add(Me.Label105)
        Me.GroupBox2.Controls.Add(Me.Label97)
        Me.GroupBox2.Controls.Add(Me.TJ36)
        Me.GroupBox2.Controls.Add(Me.TJ27)
        Me.GroupBox2.Controls.Add(Me.TJ40)
        Me.GroupBox2.Controls.Add(Me.Label96)
        Me.GroupBox2.Controls.Add(Me.Label103)
        Me.GroupBox2.Controls.Add(Me.TJ41)
        Me.GroupBox2.Controls.Add(Me.TJ37)
        Me.GroupBox2.Controls.Add(Me.Label104)
        Me.GroupBox2.Location = New System.Drawing.Point(222, 241)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(667, 113)
        Me.GroupBox2.TabIndex = 234
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Prize setting"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(446, 31)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(215, 12)
        Me.Label109.TabIndex = 235
        Me.Label109.Text = "(from left blank for center pixels)"
        '
        'Button14
        '
        Me.Button14.Image = CType(resources.GetObject("Button14.Image"), System.Drawing.Image)
        Me.Button14.Location = New System.Drawing.Point(274, 61)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(25, 25)
        Me.Button14.TabIndex = 234
        Me.ToolTip1.SetToolTip(Me.Button14, "设置当前奖项奖品的图片")
        Me.Button14.UseVisualStyleBackColor = True
        '
        'TJ24
        '
        Me.TJ24.AutoSize = True
        Me.TJ24.Location = New System.Drawing.Point(11, 32)
        Me.TJ24.Name = "TJ24"
        Me.TJ24.Size = New System.Drawing.Size(66, 16)
        Me.TJ24.TabIndex = 209
        Me.TJ24.Text = "Display"
        Me.TJ24.UseVisualStyleBackColor = True
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(397, 66)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(41, 12)
        Me.Label106.TabIndex = 230
        Me.Label106.Text = "Height"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(83, 32)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(71, 12)
        Me.Label95.TabIndex = 200
        Me.Label95.Text = "Prize name:"
        '
        'TJ38
        '
        Me.TJ38.Location = New System.Drawing.Point(346, 63)
        Me.TJ38.Name = "TJ38"
        Me.TJ38.Size = New System.Drawing.Size(42, 21)
        Me.TJ38.TabIndex = 231
        '
        'TJ25
        '
        Me.TJ25.Location = New System.Drawing.Point(154, 28)
        Me.TJ25.Name = "TJ25"
        Me.TJ25.Size = New System.Drawing.Size(114, 21)
        Me.TJ25.TabIndex = 201
        Me.ToolTip1.SetToolTip(Me.TJ25, "设置奖项名称字体")
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(310, 68)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(35, 12)
        Me.Label107.TabIndex = 232
        Me.Label107.Text = "Width"
        '
        'TJ26
        '
        Me.TJ26.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte), True)
        Me.TJ26.Image = CType(resources.GetObject("TJ26.Image"), System.Drawing.Image)
        Me.TJ26.Location = New System.Drawing.Point(274, 25)
        Me.TJ26.Name = "TJ26"
        Me.TJ26.Size = New System.Drawing.Size(25, 25)
        Me.TJ26.TabIndex = 202
        Me.ToolTip1.SetToolTip(Me.TJ26, "设置当前奖项奖品名称的字体")
        Me.TJ26.UseVisualStyleBackColor = True
        '
        'TJ39
        '
        Me.TJ39.Location = New System.Drawing.Point(444, 63)
        Me.TJ39.Name = "TJ39"
        Me.TJ39.Size = New System.Drawing.Size(35, 21)
        Me.TJ39.TabIndex = 233
        '
        'TJ28
        '
        Me.TJ28.Location = New System.Drawing.Point(405, 28)
        Me.TJ28.Name = "TJ28"
        Me.TJ28.Size = New System.Drawing.Size(35, 21)
        Me.TJ28.TabIndex = 206
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(488, 67)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(23, 12)
        Me.Label105.TabIndex = 229
        Me.Label105.Text = "Top"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(375, 31)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(29, 12)
        Me.Label97.TabIndex = 205
        Me.Label97.Text = "Left"
        '
        'TJ36
        '
        Me.TJ36.AutoSize = True
        Me.TJ36.Location = New System.Drawing.Point(11, 67)
        Me.TJ36.Name = "TJ36"
        Me.TJ36.Size = New System.Drawing.Size(66, 16)
        Me.TJ36.TabIndex = 228
        Me.TJ36.Text = "Display"
        Me.TJ36.UseVisualStyleBackColor = True
        '
        'TJ27
        '
        Me.TJ27.Location = New System.Drawing.Point(329, 28)
        Me.TJ27.Name = "TJ27"
        Me.TJ27.Size = New System.Drawing.Size(42, 21)
        Me.TJ27.TabIndex = 204
        '
        'TJ40
        '
        Me.TJ40.Location = New System.Drawing.Point(529, 60)
        Me.TJ40.Name = "TJ40"
        Me.TJ40.Size = New System.Drawing.Size(42, 21)
        Me.TJ40.TabIndex = 225
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(306, 32)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(23, 12)
        Me.Label96.TabIndex = 203
        Me.Label96.Text = "Top"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(579, 63)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(29, 12)
        Me.Label103.TabIndex = 226
        Me.Label103.Text = "Left"
        '
        'TJ41
        '
        Me.TJ41.Location = New System.Drawing.Point(618, 60)
        Me.TJ41.Name = "TJ41"
        Me.TJ41.Size = New System.Drawing.Size(42, 21)
        Me.TJ41.TabIndex = 227
        '
        'TJ37
        '
        Me.TJ37.Location = New System.Drawing.Point(154, 63)
        Me.TJ37.Name = "TJ37"
        Me.TJ37.Size = New System.Drawing.Size(114, 21)
        Me.TJ37.TabIndex = 223
        Me.ToolTip1.SetToolTip(Me.TJ37, "设置奖项名称字体")
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(85, 68)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(65, 12)
        Me.Label104.TabIndex = 222
        Me.Label104.Text = "Prize pic:"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(68, 32)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(25, 25)
        Me.btnAdd.TabIndex = 140
        Me.btnAdd.Text = "+"
        Me.ToolTip1.SetToolTip(Me.btnAdd, "添加新奖项")
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnMove
        '
        Me.btnMove.Location = New System.Drawing.Point(107, 32)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(25, 25)
        Me.btnMove.TabIndex = 139
        Me.btnMove.Text = "－"
        Me.ToolTip1.SetToolTip(Me.btnMove, "删除选中的奖项")
        Me.btnMove.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Location = New System.Drawing.Point(184, 32)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(25, 25)
        Me.btnDown.TabIndex = 136
        Me.btnDown.Text = "↓"
        Me.ToolTip1.SetToolTip(Me.btnDown, "向下移动奖项")
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(148, 32)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(25, 25)
        Me.btnUp.TabIndex = 135
        Me.btnUp.Text = "↑"
        Me.ToolTip1.SetToolTip(Me.btnUp, "向上移动奖项")
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'DbDataSet
        '
        Me.DbDataSet.DataSetName = "dbDataSet"
        Me.DbDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'JiangxiangBindingSource
        '
        Me.JiangxiangBindingSource.DataMember = "jiangxiang"
        Me.JiangxiangBindingSource.DataSource = Me.DbDataSet
        '
        'JiangxiangTableAdapter
        '
        Me.JiangxiangTableAdapter.ClearBeforeFill = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FontDialog1
        '
        Me.FontDialog1.ShowColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(304, 9)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(95, 12)
        Me.Label37.TabIndex = 137
        Me.Label37.Text = "Lottery status:"
        Me.Label37.Visible = False
        '
        'LZhuangTai
        '
        Me.LZhuangTai.AutoSize = True
        Me.LZhuangTai.Location = New System.Drawing.Point(260, 8)
        Me.LZhuangTai.Name = "LZhuangTai"
        Me.LZhuangTai.Size = New System.Drawing.Size(0, 12)
        Me.LZhuangTai.TabIndex = 138
        Me.LZhuangTai.Visible = False
        '
        'T119a
        '
        Me.T119a.AutoSize = True
        Me.T119a.Location = New System.Drawing.Point(14, 6)
        Me.T119a.Name = "T119a"
        Me.T119a.Size = New System.Drawing.Size(77, 16)
        Me.T119a.TabIndex = 139
        Me.T119a.TabStop = True
        Me.T119a.Text = "Text draw"
        Me.T119a.UseVisualStyleBackColor = True
        '
        'T119b
        '
        Me.T119b.AutoSize = True
        Me.T119b.Location = New System.Drawing.Point(96, 7)
        Me.T119b.Name = "T119b"
        Me.T119b.Size = New System.Drawing.Size(95, 16)
        Me.T119b.TabIndex = 140
        Me.T119b.TabStop = True
        Me.T119b.Text = "Picture draw"
        Me.T119b.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(819, 8)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(103, 24)
        Me.Button6.TabIndex = 141
        Me.Button6.Text = "Set password"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label117.Location = New System.Drawing.Point(463, 12)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(347, 12)
        Me.Label117.TabIndex = 142
        Me.Label117.Text = "Note: in the draw interface can be directly drag and drop"
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 662)
        Me.Controls.Add(Me.Label117)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.T119b)
        Me.Controls.Add(Me.T119a)
        Me.Controls.Add(Me.LZhuangTai)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Draw set"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.T145, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.T102, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.T52, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.TJ18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TJ19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TJ20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DbDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.JiangxiangBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
