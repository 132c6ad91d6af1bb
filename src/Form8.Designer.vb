<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form8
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form8))
        Me.L45 = New System.Windows.Forms.Label
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemFont = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemCenter = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemHide = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemMainAuto = New System.Windows.Forms.ToolStripMenuItem
        Me.L50 = New System.Windows.Forms.Label
        Me.L67 = New System.Windows.Forms.Label
        Me.L9 = New System.Windows.Forms.Label
        Me.LDate = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LPaoMaDeng = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PLogo = New System.Windows.Forms.Panel
        Me.MRight = New System.Windows.Forms.Label
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'L45
        '
        Me.L45.AutoSize = True
        Me.L45.BackColor = System.Drawing.Color.Transparent
        Me.L45.ContextMenuStrip = Me.ContextMenuStrip1
        Me.L45.Location = New System.Drawing.Point(113, 72)
        Me.L45.Name = "L45"
        Me.L45.Size = New System.Drawing.Size(0, 12)
        Me.L45.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemFont, Me.ToolStripMenuItemCenter, Me.ToolStripMenuItemHide, Me.ToolStripMenuItemMainAuto})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(161, 92)
        '
        'ToolStripMenuItemFont
        '
        Me.ToolStripMenuItemFont.Name = "ToolStripMenuItemFont"
        Me.ToolStripMenuItemFont.Size = New System.Drawing.Size(160, 22)
        Me.ToolStripMenuItemFont.Text = "设置字体"
        '
        'ToolStripMenuItemCenter
        '
        Me.ToolStripMenuItemCenter.Name = "ToolStripMenuItemCenter"
        Me.ToolStripMenuItemCenter.Size = New System.Drawing.Size(160, 22)
        Me.ToolStripMenuItemCenter.Text = "居中"
        '
        'ToolStripMenuItemHide
        '
        Me.ToolStripMenuItemHide.Name = "ToolStripMenuItemHide"
        Me.ToolStripMenuItemHide.Size = New System.Drawing.Size(160, 22)
        Me.ToolStripMenuItemHide.Text = "隐藏"
        '
        'ToolStripMenuItemMainAuto
        '
        Me.ToolStripMenuItemMainAuto.Name = "ToolStripMenuItemMainAuto"
        Me.ToolStripMenuItemMainAuto.Size = New System.Drawing.Size(160, 22)
        Me.ToolStripMenuItemMainAuto.Text = "主界面自动排版"
        '
        'L50
        '
        Me.L50.AutoSize = True
        Me.L50.BackColor = System.Drawing.Color.Transparent
        Me.L50.ContextMenuStrip = Me.ContextMenuStrip1
        Me.L50.Location = New System.Drawing.Point(113, 104)
        Me.L50.Name = "L50"
        Me.L50.Size = New System.Drawing.Size(0, 12)
        Me.L50.TabIndex = 1
        '
        'L67
        '
        Me.L67.AutoSize = True
        Me.L67.BackColor = System.Drawing.Color.Transparent
        Me.L67.ContextMenuStrip = Me.ContextMenuStrip1
        Me.L67.Location = New System.Drawing.Point(437, 120)
        Me.L67.Name = "L67"
        Me.L67.Size = New System.Drawing.Size(0, 12)
        Me.L67.TabIndex = 2
        '
        'L9
        '
        Me.L9.AutoSize = True
        Me.L9.BackColor = System.Drawing.Color.Transparent
        Me.L9.ContextMenuStrip = Me.ContextMenuStrip1
        Me.L9.Location = New System.Drawing.Point(525, 146)
        Me.L9.Name = "L9"
        Me.L9.Size = New System.Drawing.Size(0, 12)
        Me.L9.TabIndex = 3
        '
        'LDate
        '
        Me.LDate.AutoSize = True
        Me.LDate.BackColor = System.Drawing.Color.Transparent
        Me.LDate.ContextMenuStrip = Me.ContextMenuStrip1
        Me.LDate.Location = New System.Drawing.Point(599, 241)
        Me.LDate.Name = "LDate"
        Me.LDate.Size = New System.Drawing.Size(0, 12)
        Me.LDate.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.LPaoMaDeng)
        Me.Panel2.Location = New System.Drawing.Point(345, 200)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(194, 62)
        Me.Panel2.TabIndex = 27
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(78, 17)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(43, 24)
        Me.Panel1.TabIndex = 1
        '
        'LPaoMaDeng
        '
        Me.LPaoMaDeng.AutoSize = True
        Me.LPaoMaDeng.Location = New System.Drawing.Point(0, 0)
        Me.LPaoMaDeng.Name = "LPaoMaDeng"
        Me.LPaoMaDeng.Size = New System.Drawing.Size(0, 12)
        Me.LPaoMaDeng.TabIndex = 0
        Me.LPaoMaDeng.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'PLogo
        '
        Me.PLogo.BackColor = System.Drawing.Color.Transparent
        Me.PLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PLogo.ContextMenuStrip = Me.ContextMenuStrip1
        Me.PLogo.Location = New System.Drawing.Point(55, 29)
        Me.PLogo.Name = "PLogo"
        Me.PLogo.Size = New System.Drawing.Size(52, 55)
        Me.PLogo.TabIndex = 33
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
        Me.MRight.TabIndex = 34
        Me.MRight.Text = "Label10"
        Me.MRight.Visible = False
        '
        'FontDialog1
        '
        Me.FontDialog1.ShowColor = True
        '
        'Form8
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.MRight)
        Me.Controls.Add(Me.PLogo)
        Me.Controls.Add(Me.L45)
        Me.Controls.Add(Me.L50)
        Me.Controls.Add(Me.L67)
        Me.Controls.Add(Me.L9)
        Me.Controls.Add(Me.LDate)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form8"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents L45 As System.Windows.Forms.Label
    Friend WithEvents L50 As System.Windows.Forms.Label
    Friend WithEvents L67 As System.Windows.Forms.Label
    Friend WithEvents L9 As System.Windows.Forms.Label
    Friend WithEvents LDate As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LPaoMaDeng As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PLogo As System.Windows.Forms.Panel
    Friend WithEvents MRight As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemFont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemCenter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ToolStripMenuItemMainAuto As System.Windows.Forms.ToolStripMenuItem
End Class
