<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Register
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Register))
        Me.Label_Version = New System.Windows.Forms.Label()
        Me.Label_Box = New System.Windows.Forms.Label()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Button_Register = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_LIC_EMAIL = New System.Windows.Forms.TextBox()
        Me.TextBox_LIC_KEY = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label_License1 = New System.Windows.Forms.Label()
        Me.Label_License2 = New System.Windows.Forms.Label()
        Me.PictureBox_Bitcoin = New System.Windows.Forms.PictureBox()
        Me.PictureBox_PayPal = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Timer_WAIT = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox_Bitcoin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_PayPal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Version
        '
        Me.Label_Version.BackColor = System.Drawing.Color.White
        Me.Label_Version.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Version.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Version.ForeColor = System.Drawing.Color.Black
        Me.Label_Version.Location = New System.Drawing.Point(97, 8)
        Me.Label_Version.Name = "Label_Version"
        Me.Label_Version.Padding = New System.Windows.Forms.Padding(5, 7, 5, 5)
        Me.Label_Version.Size = New System.Drawing.Size(550, 46)
        Me.Label_Version.TabIndex = 115
        Me.Label_Version.Text = "EVALUATION VERSION: %DAYS% DAYS REMAINING"
        Me.Label_Version.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Box
        '
        Me.Label_Box.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label_Box.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Box.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Box.ForeColor = System.Drawing.Color.Black
        Me.Label_Box.Location = New System.Drawing.Point(92, 4)
        Me.Label_Box.Name = "Label_Box"
        Me.Label_Box.Size = New System.Drawing.Size(560, 54)
        Me.Label_Box.TabIndex = 116
        '
        'Button_Close
        '
        Me.Button_Close.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Close.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Close.Location = New System.Drawing.Point(673, 15)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(109, 35)
        Me.Button_Close.TabIndex = 117
        Me.Button_Close.Text = "CLOSE"
        Me.Button_Close.UseVisualStyleBackColor = False
        '
        'Button_Register
        '
        Me.Button_Register.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Register.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Register.Location = New System.Drawing.Point(681, 8)
        Me.Button_Register.Name = "Button_Register"
        Me.Button_Register.Size = New System.Drawing.Size(88, 24)
        Me.Button_Register.TabIndex = 121
        Me.Button_Register.Text = "Register"
        Me.Button_Register.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label2.Location = New System.Drawing.Point(369, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 16)
        Me.Label2.TabIndex = 123
        Me.Label2.Text = "License KEY"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox_LIC_EMAIL
        '
        Me.TextBox_LIC_EMAIL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_LIC_EMAIL.BackColor = System.Drawing.Color.White
        Me.TextBox_LIC_EMAIL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_LIC_EMAIL.ForeColor = System.Drawing.Color.Black
        Me.TextBox_LIC_EMAIL.Location = New System.Drawing.Point(89, 12)
        Me.TextBox_LIC_EMAIL.MaxLength = 100
        Me.TextBox_LIC_EMAIL.Name = "TextBox_LIC_EMAIL"
        Me.TextBox_LIC_EMAIL.Size = New System.Drawing.Size(268, 20)
        Me.TextBox_LIC_EMAIL.TabIndex = 119
        '
        'TextBox_LIC_KEY
        '
        Me.TextBox_LIC_KEY.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_LIC_KEY.BackColor = System.Drawing.Color.LightGray
        Me.TextBox_LIC_KEY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_LIC_KEY.ForeColor = System.Drawing.Color.Black
        Me.TextBox_LIC_KEY.Location = New System.Drawing.Point(460, 12)
        Me.TextBox_LIC_KEY.MaxLength = 50
        Me.TextBox_LIC_KEY.Name = "TextBox_LIC_KEY"
        Me.TextBox_LIC_KEY.Size = New System.Drawing.Size(215, 20)
        Me.TextBox_LIC_KEY.TabIndex = 120
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label1.Location = New System.Drawing.Point(5, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 16)
        Me.Label1.TabIndex = 122
        Me.Label1.Text = "Your email"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label_License1)
        Me.GroupBox1.Controls.Add(Me.Label_License2)
        Me.GroupBox1.Controls.Add(Me.PictureBox_Bitcoin)
        Me.GroupBox1.Controls.Add(Me.PictureBox_PayPal)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 117)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(776, 121)
        Me.GroupBox1.TabIndex = 124
        Me.GroupBox1.TabStop = False
        '
        'Label_License1
        '
        Me.Label_License1.AutoSize = True
        Me.Label_License1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_License1.ForeColor = System.Drawing.Color.Black
        Me.Label_License1.Location = New System.Drawing.Point(336, 74)
        Me.Label_License1.Name = "Label_License1"
        Me.Label_License1.Size = New System.Drawing.Size(223, 24)
        Me.Label_License1.TabIndex = 131
        Me.Label_License1.Text = "You can buy a license on"
        '
        'Label_License2
        '
        Me.Label_License2.AutoSize = True
        Me.Label_License2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_License2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_License2.ForeColor = System.Drawing.Color.Blue
        Me.Label_License2.Location = New System.Drawing.Point(565, 74)
        Me.Label_License2.Name = "Label_License2"
        Me.Label_License2.Size = New System.Drawing.Size(181, 24)
        Me.Label_License2.TabIndex = 130
        Me.Label_License2.Text = "buy-license.example"
        '
        'PictureBox_Bitcoin
        '
        Me.PictureBox_Bitcoin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Bitcoin.Image = CType(resources.GetObject("PictureBox_Bitcoin.Image"), System.Drawing.Image)
        Me.PictureBox_Bitcoin.Location = New System.Drawing.Point(230, 19)
        Me.PictureBox_Bitcoin.Name = "PictureBox_Bitcoin"
        Me.PictureBox_Bitcoin.Size = New System.Drawing.Size(170, 36)
        Me.PictureBox_Bitcoin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Bitcoin.TabIndex = 129
        Me.PictureBox_Bitcoin.TabStop = False
        '
        'PictureBox_PayPal
        '
        Me.PictureBox_PayPal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_PayPal.Image = CType(resources.GetObject("PictureBox_PayPal.Image"), System.Drawing.Image)
        Me.PictureBox_PayPal.Location = New System.Drawing.Point(10, 14)
        Me.PictureBox_PayPal.Name = "PictureBox_PayPal"
        Me.PictureBox_PayPal.Size = New System.Drawing.Size(200, 100)
        Me.PictureBox_PayPal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_PayPal.TabIndex = 128
        Me.PictureBox_PayPal.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TextBox_LIC_KEY)
        Me.Panel1.Controls.Add(Me.TextBox_LIC_EMAIL)
        Me.Panel1.Controls.Add(Me.Button_Register)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(12, 65)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(776, 43)
        Me.Panel1.TabIndex = 126
        '
        'Timer_WAIT
        '
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(25, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 127
        Me.PictureBox1.TabStop = False
        '
        'Form_Register
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 245)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button_Close)
        Me.Controls.Add(Me.Label_Version)
        Me.Controls.Add(Me.Label_Box)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Register"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HDD LED Pro - LICENSE KEY"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox_Bitcoin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_PayPal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Version As Label
    Friend WithEvents Label_Box As Label
    Friend WithEvents Button_Close As Button
    Friend WithEvents Button_Register As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox_LIC_EMAIL As TextBox
    Friend WithEvents TextBox_LIC_KEY As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Timer_WAIT As Timer
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox_Bitcoin As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_PayPal As System.Windows.Forms.PictureBox
    Friend WithEvents Label_License1 As System.Windows.Forms.Label
    Friend WithEvents Label_License2 As System.Windows.Forms.Label
End Class
