<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    'Form overrides Dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemFont = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemCenter = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemHide = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemAuto = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemMainAuto = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.L20 = New System.Windows.Forms.Label
        Me.L25 = New System.Windows.Forms.Label
        Me.LZhuangTai = New System.Windows.Forms.Label
        Me.PanelButton = New System.Windows.Forms.Panel
        Me.LJXName = New System.Windows.Forms.Label
        Me.LJPName = New System.Windows.Forms.Label
        Me.LJPImg = New System.Windows.Forms.Panel
        Me.PLogo = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.LPaoMaDeng = New System.Windows.Forms.Label
        Me.MRight = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TJ18 = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer6 = New System.Windows.Forms.Timer(Me.components)
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.TJ18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemFont, Me.ToolStripMenuItemCenter, Me.ToolStripMenuItemHide, Me.ToolStripMenuItemAuto, Me.ToolStripMenuItemMainAuto})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(191, 114)
        '
        'ToolStripMenuItemFont
        '
        Me.ToolStripMenuItemFont.Name = "ToolStripMenuItemFont"
        Me.ToolStripMenuItemFont.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItemFont.Text = "Font"
        '
        'ToolStripMenuItemCenter
        '
        Me.ToolStripMenuItemCenter.Name = "ToolStripMenuItemCenter"
        Me.ToolStripMenuItemCenter.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItemCenter.Text = "Centre"
        '
        'ToolStripMenuItemHide
        '
        Me.ToolStripMenuItemHide.Name = "ToolStripMenuItemHide"
        Me.ToolStripMenuItemHide.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItemHide.Text = "Hide"
        '
        'ToolStripMenuItemAuto
        '
        Me.ToolStripMenuItemAuto.Name = "ToolStripMenuItemAuto"
        Me.ToolStripMenuItemAuto.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItemAuto.Text = "Auto-arrange"
        '
        'ToolStripMenuItemMainAuto
        '
        Me.ToolStripMenuItemMainAuto.Name = "ToolStripMenuItemMainAuto"
        Me.ToolStripMenuItemMainAuto.Size = New System.Drawing.Size(190, 22)
        Me.ToolStripMenuItemMainAuto.Text = "Main-screen auto layout"
        '
        'Panel1 (the winners grid; its cells are made at run time, so it has no children here)
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1024, 768)
        Me.Panel1.TabIndex = 0
        '
        'L20
        '
        Me.L20.AutoSize = True
        Me.L20.BackColor = System.Drawing.Color.Transparent
        Me.L20.ContextMenuStrip = Me.ContextMenuStrip1
        Me.L20.MinimumSize = New System.Drawing.Size(1, 1)
        Me.L20.Location = New System.Drawing.Point(400, 30)
        Me.L20.Name = "L20"
        Me.L20.Size = New System.Drawing.Size(0, 12)
        Me.L20.TabIndex = 1
        '
        'L25
        '
        Me.L25.AutoSize = True
        Me.L25.BackColor = System.Drawing.Color.Transparent
        Me.L25.ContextMenuStrip = Me.ContextMenuStrip1
        Me.L25.MinimumSize = New System.Drawing.Size(1, 1)
        Me.L25.Location = New System.Drawing.Point(400, 86)
        Me.L25.Name = "L25"
        Me.L25.Size = New System.Drawing.Size(0, 12)
        Me.L25.TabIndex = 2
        '
        'LZhuangTai
        '
        Me.LZhuangTai.AutoSize = True
        Me.LZhuangTai.BackColor = System.Drawing.Color.Transparent
        Me.LZhuangTai.ContextMenuStrip = Me.ContextMenuStrip1
        Me.LZhuangTai.MinimumSize = New System.Drawing.Size(1, 1)
        Me.LZhuangTai.Location = New System.Drawing.Point(400, 680)
        Me.LZhuangTai.Name = "LZhuangTai"
        Me.LZhuangTai.Size = New System.Drawing.Size(0, 12)
        Me.LZhuangTai.TabIndex = 3
        '
        'PanelButton
        '
        Me.PanelButton.BackColor = System.Drawing.Color.Transparent
        Me.PanelButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelButton.ContextMenuStrip = Me.ContextMenuStrip1
        Me.PanelButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PanelButton.Location = New System.Drawing.Point(422, 618)
        Me.PanelButton.Name = "PanelButton"
        Me.PanelButton.Size = New System.Drawing.Size(180, 50)
        Me.PanelButton.TabIndex = 4
        '
        'LJXName
        '
        Me.LJXName.AutoSize = True
        Me.LJXName.BackColor = System.Drawing.Color.Transparent
        Me.LJXName.ContextMenuStrip = Me.ContextMenuStrip1
        Me.LJXName.MinimumSize = New System.Drawing.Size(1, 1)
        Me.LJXName.Location = New System.Drawing.Point(400, 190)
        Me.LJXName.Name = "LJXName"
        Me.LJXName.Size = New System.Drawing.Size(0, 12)
        Me.LJXName.TabIndex = 5
        '
        'LJPName
        '
        Me.LJPName.AutoSize = True
        Me.LJPName.BackColor = System.Drawing.Color.Transparent
        Me.LJPName.ContextMenuStrip = Me.ContextMenuStrip1
        Me.LJPName.MinimumSize = New System.Drawing.Size(1, 1)
        Me.LJPName.Location = New System.Drawing.Point(800, 300)
        Me.LJPName.Name = "LJPName"
        Me.LJPName.Size = New System.Drawing.Size(0, 12)
        Me.LJPName.TabIndex = 6
        '
        'LJPImg
        '
        Me.LJPImg.BackColor = System.Drawing.Color.Transparent
        Me.LJPImg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.LJPImg.ContextMenuStrip = Me.ContextMenuStrip1
        Me.LJPImg.Location = New System.Drawing.Point(800, 350)
        Me.LJPImg.Name = "LJPImg"
        Me.LJPImg.Size = New System.Drawing.Size(200, 200)
        Me.LJPImg.TabIndex = 7
        Me.LJPImg.Visible = False
        '
        'PLogo
        '
        Me.PLogo.BackColor = System.Drawing.Color.Transparent
        Me.PLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PLogo.ContextMenuStrip = Me.ContextMenuStrip1
        Me.PLogo.Location = New System.Drawing.Point(412, 100)
        Me.PLogo.Name = "PLogo"
        Me.PLogo.Size = New System.Drawing.Size(200, 80)
        Me.PLogo.TabIndex = 8
        '
        'Panel2 (the winners marquee strip)
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.LPaoMaDeng)
        Me.Panel2.Location = New System.Drawing.Point(0, 728)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1024, 40)
        Me.Panel2.TabIndex = 9
        '
        'LPaoMaDeng
        '
        Me.LPaoMaDeng.AutoSize = True
        Me.LPaoMaDeng.BackColor = System.Drawing.Color.Transparent
        Me.LPaoMaDeng.ContextMenuStrip = Me.ContextMenuStrip1
        Me.LPaoMaDeng.Location = New System.Drawing.Point(0, 5)
        Me.LPaoMaDeng.Name = "LPaoMaDeng"
        Me.LPaoMaDeng.Size = New System.Drawing.Size(0, 12)
        Me.LPaoMaDeng.TabIndex = 0
        '
        'MRight
        '
        Me.MRight.AutoSize = True
        Me.MRight.BackColor = System.Drawing.Color.LightGray
        Me.MRight.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MRight.ForeColor = System.Drawing.Color.Red
        Me.MRight.Location = New System.Drawing.Point(333, 267)
        Me.MRight.Name = "MRight"
        Me.MRight.Size = New System.Drawing.Size(118, 29)
        Me.MRight.TabIndex = 10
        Me.MRight.Text = "Label10"
        Me.MRight.Visible = False
        '
        'Panel3 (supplementary draw: a copy of a prize with a new count)
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.ComboBox1)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.TJ18)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.TextBox1)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Location = New System.Drawing.Point(312, 254)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(400, 260)
        Me.Panel3.TabIndex = 11
        Me.Panel3.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(398, 36)
        Me.Panel4.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Supplementary draw"
        '
        'Panel5 (close box)
        '
        Me.Panel5.BackColor = System.Drawing.Color.IndianRed
        Me.Panel5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel5.Location = New System.Drawing.Point(366, 6)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(24, 24)
        Me.Panel5.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Prize to copy:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(170, 58)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(200, 20)
        Me.ComboBox1.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(30, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Number of winners:"
        '
        'TJ18
        '
        Me.TJ18.Location = New System.Drawing.Point(170, 96)
        Me.TJ18.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.TJ18.Name = "TJ18"
        Me.TJ18.Size = New System.Drawing.Size(200, 21)
        Me.TJ18.TabIndex = 4
        Me.TJ18.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(30, 138)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 12)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Prize name:"
        Me.Label9.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(170, 134)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(200, 21)
        Me.TextBox1.TabIndex = 6
        Me.TextBox1.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(30, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(251, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "The copy is drawn next, with the new count."
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(110, 212)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 28)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(210, 212)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 28)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel7 (trial cover after the 30th press)
        '
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.Button3)
        Me.Panel7.Location = New System.Drawing.Point(100, 100)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(824, 568)
        Me.Panel7.TabIndex = 12
        Me.Panel7.Visible = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel8.Controls.Add(Me.Label6)
        Me.Panel8.Controls.Add(Me.Panel9)
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(824, 40)
        Me.Panel8.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(10, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Trial version"
        '
        'Panel9 (close box)
        '
        Me.Panel9.BackColor = System.Drawing.Color.IndianRed
        Me.Panel9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel9.Location = New System.Drawing.Point(789, 5)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(30, 30)
        Me.Panel9.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(40, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(540, 63)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "You are using the trial version of the lottery software." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The trial version allows 30 draw presses at a time." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please buy the official version to go on."
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(374, 520)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 28)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Close"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Panel10 (trial cover after some minutes of use)
        '
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.Controls.Add(Me.Panel11)
        Me.Panel10.Controls.Add(Me.Label8)
        Me.Panel10.Controls.Add(Me.Button4)
        Me.Panel10.Location = New System.Drawing.Point(100, 100)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(824, 568)
        Me.Panel10.TabIndex = 13
        Me.Panel10.Visible = False
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel11.Controls.Add(Me.Label5)
        Me.Panel11.Controls.Add(Me.Panel12)
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(824, 40)
        Me.Panel11.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(10, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 12)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Trial version"
        '
        'Panel12 (close box)
        '
        Me.Panel12.BackColor = System.Drawing.Color.IndianRed
        Me.Panel12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel12.Location = New System.Drawing.Point(789, 5)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(30, 30)
        Me.Panel12.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(40, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(540, 63)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "You are using the trial version of the lottery software." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The trial time is over." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please buy the official version to go on."
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(374, 520)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 28)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "Close"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Timer3 (shows the cover page once, a moment after opening)
        '
        Me.Timer3.Interval = 500
        '
        'Timer4 (trial nag: one tick a minute)
        '
        Me.Timer4.Interval = 60000
        '
        'Timer5 (saves a stopped round, a moment after the stop)
        '
        Me.Timer5.Interval = 200
        '
        'Timer6 (protection time: one tick a second, as q145 is in seconds)
        '
        Me.Timer6.Interval = 1000
        '
        'FontDialog1
        '
        Me.FontDialog1.ShowColor = True
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkRed
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.MRight)
        Me.Controls.Add(Me.PanelButton)
        Me.Controls.Add(Me.PLogo)
        Me.Controls.Add(Me.LJPImg)
        Me.Controls.Add(Me.LJPName)
        Me.Controls.Add(Me.LJXName)
        Me.Controls.Add(Me.LZhuangTai)
        Me.Controls.Add(Me.L25)
        Me.Controls.Add(Me.L20)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Draw"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.TJ18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents L20 As System.Windows.Forms.Label
    Friend WithEvents L25 As System.Windows.Forms.Label
End Class
