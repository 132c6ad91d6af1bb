<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form7
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.T18 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LTit = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(42, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "New password (empty: none)"
        '
        'T18
        '
        Me.T18.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.T18.Location = New System.Drawing.Point(78, 94)
        Me.T18.Name = "T18"
        Me.T18.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T18.Size = New System.Drawing.Size(271, 41)
        Me.T18.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(148, 163)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(144, 54)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Yes"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LTit
        '
        Me.LTit.AutoSize = True
        Me.LTit.Location = New System.Drawing.Point(12, 9)
        Me.LTit.Name = "LTit"
        Me.LTit.TabIndex = 6
        Me.LTit.Text = "LTit"
        '
        'Form7
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 242)
        Me.Controls.Add(Me.LTit)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.T18)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Form7"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents T18 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LTit As System.Windows.Forms.Label
End Class
