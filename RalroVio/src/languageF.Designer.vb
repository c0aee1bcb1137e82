<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class languageF
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents PIC_LangGerman As System.Windows.Forms.PictureBox
    Public WithEvents PIC_LangEnglish As System.Windows.Forms.PictureBox
    Public WithEvents PIC_LangItaliano As System.Windows.Forms.PictureBox
    Public WithEvents PIC_LangNederlands As System.Windows.Forms.PictureBox
    Public WithEvents PIC_LangEspanol As System.Windows.Forms.PictureBox
    Public WithEvents PIC_LangFrancais As System.Windows.Forms.PictureBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents LAB_English As System.Windows.Forms.Label
    Public WithEvents LAB_German As System.Windows.Forms.Label
    Public WithEvents PIC_LangPolska As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(languageF))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PIC_LangGerman = New System.Windows.Forms.PictureBox
        Me.PIC_LangEnglish = New System.Windows.Forms.PictureBox
        Me.PIC_LangItaliano = New System.Windows.Forms.PictureBox
        Me.PIC_LangNederlands = New System.Windows.Forms.PictureBox
        Me.PIC_LangEspanol = New System.Windows.Forms.PictureBox
        Me.PIC_LangFrancais = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LAB_English = New System.Windows.Forms.Label
        Me.LAB_German = New System.Windows.Forms.Label
        Me.PIC_LangPolska = New System.Windows.Forms.PictureBox
        CType(Me.PIC_LangGerman, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_LangEnglish, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_LangItaliano, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_LangNederlands, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_LangEspanol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_LangFrancais, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PIC_LangPolska, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PIC_LangGerman
        '
        Me.PIC_LangGerman.BackColor = System.Drawing.SystemColors.Window
        Me.PIC_LangGerman.Cursor = System.Windows.Forms.Cursors.Default
        Me.PIC_LangGerman.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PIC_LangGerman.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PIC_LangGerman.Image = CType(resources.GetObject("PIC_LangGerman.Image"), System.Drawing.Image)
        Me.PIC_LangGerman.Location = New System.Drawing.Point(16, 16)
        Me.PIC_LangGerman.Name = "PIC_LangGerman"
        Me.PIC_LangGerman.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PIC_LangGerman.Size = New System.Drawing.Size(24, 14)
        Me.PIC_LangGerman.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PIC_LangGerman.TabIndex = 0
        Me.PIC_LangGerman.TabStop = False
        '
        'PIC_LangEnglish
        '
        Me.PIC_LangEnglish.BackColor = System.Drawing.SystemColors.Window
        Me.PIC_LangEnglish.Cursor = System.Windows.Forms.Cursors.Default
        Me.PIC_LangEnglish.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PIC_LangEnglish.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PIC_LangEnglish.Image = CType(resources.GetObject("PIC_LangEnglish.Image"), System.Drawing.Image)
        Me.PIC_LangEnglish.Location = New System.Drawing.Point(16, 48)
        Me.PIC_LangEnglish.Name = "PIC_LangEnglish"
        Me.PIC_LangEnglish.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PIC_LangEnglish.Size = New System.Drawing.Size(24, 14)
        Me.PIC_LangEnglish.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PIC_LangEnglish.TabIndex = 1
        Me.PIC_LangEnglish.TabStop = False
        '
        'PIC_LangItaliano
        '
        Me.PIC_LangItaliano.BackColor = System.Drawing.SystemColors.Window
        Me.PIC_LangItaliano.Cursor = System.Windows.Forms.Cursors.Default
        Me.PIC_LangItaliano.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PIC_LangItaliano.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PIC_LangItaliano.Image = CType(resources.GetObject("PIC_LangItaliano.Image"), System.Drawing.Image)
        Me.PIC_LangItaliano.Location = New System.Drawing.Point(16, 80)
        Me.PIC_LangItaliano.Name = "PIC_LangItaliano"
        Me.PIC_LangItaliano.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PIC_LangItaliano.Size = New System.Drawing.Size(23, 14)
        Me.PIC_LangItaliano.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PIC_LangItaliano.TabIndex = 5
        Me.PIC_LangItaliano.TabStop = False
        '
        'PIC_LangNederlands
        '
        Me.PIC_LangNederlands.BackColor = System.Drawing.SystemColors.Window
        Me.PIC_LangNederlands.Cursor = System.Windows.Forms.Cursors.Default
        Me.PIC_LangNederlands.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PIC_LangNederlands.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PIC_LangNederlands.Image = CType(resources.GetObject("PIC_LangNederlands.Image"), System.Drawing.Image)
        Me.PIC_LangNederlands.Location = New System.Drawing.Point(16, 112)
        Me.PIC_LangNederlands.Name = "PIC_LangNederlands"
        Me.PIC_LangNederlands.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PIC_LangNederlands.Size = New System.Drawing.Size(24, 14)
        Me.PIC_LangNederlands.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PIC_LangNederlands.TabIndex = 7
        Me.PIC_LangNederlands.TabStop = False
        '
        'PIC_LangEspanol
        '
        Me.PIC_LangEspanol.BackColor = System.Drawing.SystemColors.Window
        Me.PIC_LangEspanol.Cursor = System.Windows.Forms.Cursors.Default
        Me.PIC_LangEspanol.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PIC_LangEspanol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PIC_LangEspanol.Image = CType(resources.GetObject("PIC_LangEspanol.Image"), System.Drawing.Image)
        Me.PIC_LangEspanol.Location = New System.Drawing.Point(16, 144)
        Me.PIC_LangEspanol.Name = "PIC_LangEspanol"
        Me.PIC_LangEspanol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PIC_LangEspanol.Size = New System.Drawing.Size(24, 14)
        Me.PIC_LangEspanol.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PIC_LangEspanol.TabIndex = 10
        Me.PIC_LangEspanol.TabStop = False
        '
        'PIC_LangFrancais
        '
        Me.PIC_LangFrancais.BackColor = System.Drawing.SystemColors.Window
        Me.PIC_LangFrancais.Cursor = System.Windows.Forms.Cursors.Default
        Me.PIC_LangFrancais.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PIC_LangFrancais.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PIC_LangFrancais.Image = CType(resources.GetObject("PIC_LangFrancais.Image"), System.Drawing.Image)
        Me.PIC_LangFrancais.Location = New System.Drawing.Point(16, 176)
        Me.PIC_LangFrancais.Name = "PIC_LangFrancais"
        Me.PIC_LangFrancais.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PIC_LangFrancais.Size = New System.Drawing.Size(24, 14)
        Me.PIC_LangFrancais.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PIC_LangFrancais.TabIndex = 11
        Me.PIC_LangFrancais.TabStop = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Window
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(56, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(71, 25)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Français"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(56, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(71, 25)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Español"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Window
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(56, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(71, 25)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Nederlands"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(56, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(71, 25)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Italiano"
        '
        'LAB_English
        '
        Me.LAB_English.BackColor = System.Drawing.SystemColors.Window
        Me.LAB_English.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_English.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_English.ForeColor = System.Drawing.Color.Black
        Me.LAB_English.Location = New System.Drawing.Point(56, 48)
        Me.LAB_English.Name = "LAB_English"
        Me.LAB_English.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_English.Size = New System.Drawing.Size(71, 25)
        Me.LAB_English.TabIndex = 1
        Me.LAB_English.Text = "English"
        '
        'LAB_German
        '
        Me.LAB_German.BackColor = System.Drawing.SystemColors.Window
        Me.LAB_German.Cursor = System.Windows.Forms.Cursors.Default
        Me.LAB_German.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAB_German.ForeColor = System.Drawing.Color.Black
        Me.LAB_German.Location = New System.Drawing.Point(56, 16)
        Me.LAB_German.Name = "LAB_German"
        Me.LAB_German.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LAB_German.Size = New System.Drawing.Size(71, 25)
        Me.LAB_German.TabIndex = 0
        Me.LAB_German.Text = "Deutsch"
        '
        'PIC_LangPolska
        '
        Me.PIC_LangPolska.BackColor = System.Drawing.SystemColors.Window
        Me.PIC_LangPolska.Cursor = System.Windows.Forms.Cursors.Default
        Me.PIC_LangPolska.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PIC_LangPolska.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PIC_LangPolska.Image = CType(resources.GetObject("PIC_LangPolska.Image"), System.Drawing.Image)
        Me.PIC_LangPolska.Location = New System.Drawing.Point(112, 6)
        Me.PIC_LangPolska.Name = "PIC_LangPolska"
        Me.PIC_LangPolska.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PIC_LangPolska.Size = New System.Drawing.Size(24, 14)
        Me.PIC_LangPolska.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PIC_LangPolska.TabIndex = 12
        Me.PIC_LangPolska.TabStop = False
        Me.PIC_LangPolska.Visible = False
        '
        'languageF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(139, 210)
        Me.Controls.Add(Me.PIC_LangPolska)
        Me.Controls.Add(Me.PIC_LangGerman)
        Me.Controls.Add(Me.PIC_LangEnglish)
        Me.Controls.Add(Me.PIC_LangItaliano)
        Me.Controls.Add(Me.PIC_LangNederlands)
        Me.Controls.Add(Me.PIC_LangEspanol)
        Me.Controls.Add(Me.PIC_LangFrancais)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LAB_English)
        Me.Controls.Add(Me.LAB_German)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "languageF"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PIC_LangGerman, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_LangEnglish, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_LangItaliano, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_LangNederlands, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_LangEspanol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_LangFrancais, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PIC_LangPolska, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
