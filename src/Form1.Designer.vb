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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.soft = New System.Windows.Forms.RadioButton()
        Me.Hard = New System.Windows.Forms.RadioButton()
        Me.globe = New System.Windows.Forms.RadioButton()
        Me.lan = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.host = New System.Windows.Forms.RadioButton()
        Me.join = New System.Windows.Forms.RadioButton()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.MaskedTextBox1 = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(197, 105)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 37)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Launch"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'soft
        '
        Me.soft.AutoSize = True
        Me.soft.Location = New System.Drawing.Point(15, 105)
        Me.soft.Name = "soft"
        Me.soft.Size = New System.Drawing.Size(67, 17)
        Me.soft.TabIndex = 1
        Me.soft.TabStop = True
        Me.soft.Text = "Software"
        Me.soft.UseVisualStyleBackColor = True
        '
        'Hard
        '
        Me.Hard.AutoSize = True
        Me.Hard.Location = New System.Drawing.Point(108, 105)
        Me.Hard.Name = "Hard"
        Me.Hard.Size = New System.Drawing.Size(71, 17)
        Me.Hard.TabIndex = 2
        Me.Hard.TabStop = True
        Me.Hard.Text = "Hardware"
        Me.Hard.UseVisualStyleBackColor = True
        '
        'globe
        '
        Me.globe.AutoSize = True
        Me.globe.Location = New System.Drawing.Point(3, 1)
        Me.globe.Name = "globe"
        Me.globe.Size = New System.Drawing.Size(53, 17)
        Me.globe.TabIndex = 3
        Me.globe.TabStop = True
        Me.globe.Text = "Globe"
        Me.globe.UseVisualStyleBackColor = True
        '
        'lan
        '
        Me.lan.AutoSize = True
        Me.lan.Location = New System.Drawing.Point(96, 1)
        Me.lan.Name = "lan"
        Me.lan.Size = New System.Drawing.Size(43, 17)
        Me.lan.TabIndex = 4
        Me.lan.TabStop = True
        Me.lan.Text = "Lan"
        Me.lan.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.globe)
        Me.Panel1.Controls.Add(Me.lan)
        Me.Panel1.Location = New System.Drawing.Point(12, 123)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 19)
        Me.Panel1.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(-2, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(181, 24)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Populous IP Client"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "IP (HOST):"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(70, 42)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(123, 20)
        Me.TextBox1.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Name:"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.host)
        Me.Panel2.Controls.Add(Me.join)
        Me.Panel2.Location = New System.Drawing.Point(12, 141)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(200, 19)
        Me.Panel2.TabIndex = 6
        '
        'host
        '
        Me.host.AutoSize = True
        Me.host.Location = New System.Drawing.Point(3, 1)
        Me.host.Name = "host"
        Me.host.Size = New System.Drawing.Size(47, 17)
        Me.host.TabIndex = 3
        Me.host.TabStop = True
        Me.host.Text = "Host"
        Me.host.UseVisualStyleBackColor = True
        '
        'join
        '
        Me.join.AutoSize = True
        Me.join.Location = New System.Drawing.Point(96, 1)
        Me.join.Name = "join"
        Me.join.Size = New System.Drawing.Size(44, 17)
        Me.join.TabIndex = 4
        Me.join.TabStop = True
        Me.join.Text = "Join"
        Me.join.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(182, 147)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(90, 13)
        Me.LinkLabel1.TabIndex = 11
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Http://launcher.example"
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Location = New System.Drawing.Point(70, 68)
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(123, 20)
        Me.MaskedTextBox1.TabIndex = 12
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(275, 164)
        Me.Controls.Add(Me.MaskedTextBox1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Hard)
        Me.Controls.Add(Me.soft)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IP Client"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents soft As System.Windows.Forms.RadioButton
    Friend WithEvents Hard As System.Windows.Forms.RadioButton
    Friend WithEvents globe As System.Windows.Forms.RadioButton
    Friend WithEvents lan As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents host As System.Windows.Forms.RadioButton
    Friend WithEvents join As System.Windows.Forms.RadioButton
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.TextBox

End Class
