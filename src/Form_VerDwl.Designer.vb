<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_VerDwl
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_VerDwl))
        Me.Label_NewVer = New System.Windows.Forms.Label()
        Me.Label_CurVer = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button_Dwl = New System.Windows.Forms.Button()
        Me.TextBox_News = New System.Windows.Forms.TextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TSSL_Status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PictureBox_Site = New System.Windows.Forms.PictureBox()
        Me.Label_Site = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox_Site, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_NewVer
        '
        Me.Label_NewVer.AutoSize = True
        Me.Label_NewVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_NewVer.ForeColor = System.Drawing.Color.Black
        Me.Label_NewVer.Location = New System.Drawing.Point(73, 38)
        Me.Label_NewVer.Name = "Label_NewVer"
        Me.Label_NewVer.Size = New System.Drawing.Size(144, 16)
        Me.Label_NewVer.TabIndex = 5
        Me.Label_NewVer.Text = "New version available:"
        '
        'Label_CurVer
        '
        Me.Label_CurVer.AutoSize = True
        Me.Label_CurVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_CurVer.ForeColor = System.Drawing.Color.Black
        Me.Label_CurVer.Location = New System.Drawing.Point(73, 14)
        Me.Label_CurVer.Name = "Label_CurVer"
        Me.Label_CurVer.Size = New System.Drawing.Size(108, 16)
        Me.Label_CurVer.TabIndex = 4
        Me.Label_CurVer.Text = "Installed version:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'Button_Dwl
        '
        Me.Button_Dwl.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Button_Dwl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Dwl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Dwl.Location = New System.Drawing.Point(117, 72)
        Me.Button_Dwl.Name = "Button_Dwl"
        Me.Button_Dwl.Size = New System.Drawing.Size(267, 40)
        Me.Button_Dwl.TabIndex = 6
        Me.Button_Dwl.Text = "Download new version and update"
        Me.Button_Dwl.UseVisualStyleBackColor = True
        '
        'TextBox_News
        '
        Me.TextBox_News.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_News.BackColor = System.Drawing.Color.White
        Me.TextBox_News.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_News.ForeColor = System.Drawing.Color.Black
        Me.TextBox_News.Location = New System.Drawing.Point(3, 118)
        Me.TextBox_News.Multiline = True
        Me.TextBox_News.Name = "TextBox_News"
        Me.TextBox_News.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_News.Size = New System.Drawing.Size(479, 119)
        Me.TextBox_News.TabIndex = 8
        Me.TextBox_News.Text = "What's new in vX.Y:"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSSL_Status})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 240)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(484, 22)
        Me.StatusStrip1.TabIndex = 9
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TSSL_Status
        '
        Me.TSSL_Status.Name = "TSSL_Status"
        Me.TSSL_Status.Size = New System.Drawing.Size(87, 17)
        Me.TSSL_Status.Text = "Downloading..."
        '
        'PictureBox_Site
        '
        Me.PictureBox_Site.Image = CType(resources.GetObject("PictureBox_Site.Image"), System.Drawing.Image)
        Me.PictureBox_Site.Location = New System.Drawing.Point(430, 6)
        Me.PictureBox_Site.Name = "PictureBox_Site"
        Me.PictureBox_Site.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox_Site.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Site.TabIndex = 10
        Me.PictureBox_Site.TabStop = False
        '
        'Label_Site
        '
        Me.Label_Site.AutoSize = True
        Me.Label_Site.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Site.ForeColor = System.Drawing.Color.Blue
        Me.Label_Site.Location = New System.Drawing.Point(285, 19)
        Me.Label_Site.Name = "Label_Site"
        Me.Label_Site.Size = New System.Drawing.Size(139, 24)
        Me.Label_Site.TabIndex = 11
        Me.Label_Site.Text = "driveactivity.example"
        '
        'Form_VerDwl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 262)
        Me.Controls.Add(Me.Label_Site)
        Me.Controls.Add(Me.PictureBox_Site)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TextBox_News)
        Me.Controls.Add(Me.Button_Dwl)
        Me.Controls.Add(Me.Label_NewVer)
        Me.Controls.Add(Me.Label_CurVer)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 300)
        Me.Name = "Form_VerDwl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HDD LED Pro - new version found"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox_Site, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_NewVer As Label
    Friend WithEvents Label_CurVer As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Button_Dwl As Button
    Friend WithEvents TextBox_News As TextBox
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents TSSL_Status As ToolStripStatusLabel
    Friend WithEvents PictureBox_Site As PictureBox
    Friend WithEvents Label_Site As Label
End Class
