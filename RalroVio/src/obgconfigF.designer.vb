<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class obgconfigF
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents PIC_Key As System.Windows.Forms.PictureBox
    Public WithEvents CHK_Timezones As System.Windows.Forms.CheckBox
    Public WithEvents CHK_Holidays As System.Windows.Forms.CheckBox
    Public WithEvents CHK_Vacations As System.Windows.Forms.CheckBox
    Public WithEvents CHK_Events As System.Windows.Forms.CheckBox
    Public WithEvents CHK_TimeDate As System.Windows.Forms.CheckBox
    Public WithEvents CHK_Transponders As System.Windows.Forms.CheckBox
    Public WithEvents CHK_Sps As System.Windows.Forms.CheckBox
    Public WithEvents FRA_OneButtonGo As System.Windows.Forms.GroupBox
    Public WithEvents PIC_OneButtonGo As System.Windows.Forms.PictureBox
    Friend WithEvents PAN_Verlauf As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(obgconfigF))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PIC_Key = New System.Windows.Forms.PictureBox()
        Me.FRA_OneButtonGo = New System.Windows.Forms.GroupBox()
        Me.CHK_Timezones = New System.Windows.Forms.CheckBox()
        Me.CHK_Holidays = New System.Windows.Forms.CheckBox()
        Me.CHK_Vacations = New System.Windows.Forms.CheckBox()
        Me.CHK_Events = New System.Windows.Forms.CheckBox()
        Me.CHK_TimeDate = New System.Windows.Forms.CheckBox()
        Me.CHK_Transponders = New System.Windows.Forms.CheckBox()
        Me.CHK_Sps = New System.Windows.Forms.CheckBox()
        Me.PIC_OneButtonGo = New System.Windows.Forms.PictureBox()
        Me.PAN_Verlauf = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PIC_OneButtonGo2 = New System.Windows.Forms.PictureBox()
        CType(Me.PIC_Key, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FRA_OneButtonGo.SuspendLayout()
        CType(Me.PIC_OneButtonGo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PAN_Verlauf.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PIC_OneButtonGo2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PIC_Key
        '
        Me.PIC_Key.BackColor = System.Drawing.SystemColors.Window
        Me.PIC_Key.Cursor = System.Windows.Forms.Cursors.Default
        Me.PIC_Key.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PIC_Key.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PIC_Key.Image = CType(resources.GetObject("PIC_Key.Image"), System.Drawing.Image)
        Me.PIC_Key.Location = New System.Drawing.Point(245, 149)
        Me.PIC_Key.Name = "PIC_Key"
        Me.PIC_Key.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PIC_Key.Size = New System.Drawing.Size(26, 13)
        Me.PIC_Key.TabIndex = 9
        Me.PIC_Key.TabStop = False
        '
        'FRA_OneButtonGo
        '
        Me.FRA_OneButtonGo.BackColor = System.Drawing.SystemColors.Window
        Me.FRA_OneButtonGo.Controls.Add(Me.CHK_Timezones)
        Me.FRA_OneButtonGo.Controls.Add(Me.CHK_Holidays)
        Me.FRA_OneButtonGo.Controls.Add(Me.CHK_Vacations)
        Me.FRA_OneButtonGo.Controls.Add(Me.CHK_Events)
        Me.FRA_OneButtonGo.Controls.Add(Me.CHK_TimeDate)
        Me.FRA_OneButtonGo.Controls.Add(Me.CHK_Transponders)
        Me.FRA_OneButtonGo.Controls.Add(Me.CHK_Sps)
        Me.FRA_OneButtonGo.Dock = System.Windows.Forms.DockStyle.Top
        Me.FRA_OneButtonGo.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FRA_OneButtonGo.ForeColor = System.Drawing.Color.Black
        Me.FRA_OneButtonGo.Location = New System.Drawing.Point(31, 0)
        Me.FRA_OneButtonGo.Name = "FRA_OneButtonGo"
        Me.FRA_OneButtonGo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FRA_OneButtonGo.Size = New System.Drawing.Size(240, 137)
        Me.FRA_OneButtonGo.TabIndex = 0
        Me.FRA_OneButtonGo.TabStop = False
        Me.FRA_OneButtonGo.Text = "ONE-BUTTON-GO"
        '
        'CHK_Timezones
        '
        Me.CHK_Timezones.BackColor = System.Drawing.SystemColors.Window
        Me.CHK_Timezones.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHK_Timezones.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHK_Timezones.ForeColor = System.Drawing.Color.Black
        Me.CHK_Timezones.Location = New System.Drawing.Point(16, 32)
        Me.CHK_Timezones.Name = "CHK_Timezones"
        Me.CHK_Timezones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHK_Timezones.Size = New System.Drawing.Size(218, 17)
        Me.CHK_Timezones.TabIndex = 1
        Me.CHK_Timezones.Text = "Write timezones"
        Me.CHK_Timezones.UseVisualStyleBackColor = False
        '
        'CHK_Holidays
        '
        Me.CHK_Holidays.BackColor = System.Drawing.SystemColors.Window
        Me.CHK_Holidays.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHK_Holidays.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHK_Holidays.ForeColor = System.Drawing.Color.Black
        Me.CHK_Holidays.Location = New System.Drawing.Point(16, 48)
        Me.CHK_Holidays.Name = "CHK_Holidays"
        Me.CHK_Holidays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHK_Holidays.Size = New System.Drawing.Size(218, 17)
        Me.CHK_Holidays.TabIndex = 2
        Me.CHK_Holidays.Text = "Write holidays"
        Me.CHK_Holidays.UseVisualStyleBackColor = False
        '
        'CHK_Vacations
        '
        Me.CHK_Vacations.BackColor = System.Drawing.SystemColors.Window
        Me.CHK_Vacations.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHK_Vacations.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHK_Vacations.ForeColor = System.Drawing.Color.Black
        Me.CHK_Vacations.Location = New System.Drawing.Point(16, 64)
        Me.CHK_Vacations.Name = "CHK_Vacations"
        Me.CHK_Vacations.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHK_Vacations.Size = New System.Drawing.Size(218, 17)
        Me.CHK_Vacations.TabIndex = 3
        Me.CHK_Vacations.Text = "Write vacations"
        Me.CHK_Vacations.UseVisualStyleBackColor = False
        '
        'CHK_Events
        '
        Me.CHK_Events.BackColor = System.Drawing.SystemColors.Window
        Me.CHK_Events.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHK_Events.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHK_Events.ForeColor = System.Drawing.Color.Black
        Me.CHK_Events.Location = New System.Drawing.Point(16, 112)
        Me.CHK_Events.Name = "CHK_Events"
        Me.CHK_Events.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHK_Events.Size = New System.Drawing.Size(218, 17)
        Me.CHK_Events.TabIndex = 6
        Me.CHK_Events.Text = "Read events"
        Me.CHK_Events.UseVisualStyleBackColor = False
        '
        'CHK_TimeDate
        '
        Me.CHK_TimeDate.BackColor = System.Drawing.SystemColors.Window
        Me.CHK_TimeDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHK_TimeDate.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHK_TimeDate.ForeColor = System.Drawing.Color.Black
        Me.CHK_TimeDate.Location = New System.Drawing.Point(16, 16)
        Me.CHK_TimeDate.Name = "CHK_TimeDate"
        Me.CHK_TimeDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHK_TimeDate.Size = New System.Drawing.Size(218, 17)
        Me.CHK_TimeDate.TabIndex = 0
        Me.CHK_TimeDate.Text = "Synchronize time and date"
        Me.CHK_TimeDate.UseVisualStyleBackColor = False
        '
        'CHK_Transponders
        '
        Me.CHK_Transponders.BackColor = System.Drawing.SystemColors.Window
        Me.CHK_Transponders.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHK_Transponders.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHK_Transponders.ForeColor = System.Drawing.Color.Black
        Me.CHK_Transponders.Location = New System.Drawing.Point(16, 96)
        Me.CHK_Transponders.Name = "CHK_Transponders"
        Me.CHK_Transponders.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHK_Transponders.Size = New System.Drawing.Size(218, 17)
        Me.CHK_Transponders.TabIndex = 5
        Me.CHK_Transponders.Text = "Write transponder rights"
        Me.CHK_Transponders.UseVisualStyleBackColor = False
        '
        'CHK_Sps
        '
        Me.CHK_Sps.BackColor = System.Drawing.SystemColors.Window
        Me.CHK_Sps.Cursor = System.Windows.Forms.Cursors.Default
        Me.CHK_Sps.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHK_Sps.ForeColor = System.Drawing.Color.Black
        Me.CHK_Sps.Location = New System.Drawing.Point(16, 80)
        Me.CHK_Sps.Name = "CHK_Sps"
        Me.CHK_Sps.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CHK_Sps.Size = New System.Drawing.Size(218, 17)
        Me.CHK_Sps.TabIndex = 4
        Me.CHK_Sps.Text = "Program SPS"
        Me.CHK_Sps.UseVisualStyleBackColor = False
        '
        'PIC_OneButtonGo
        '
        Me.PIC_OneButtonGo.BackColor = System.Drawing.Color.White
        Me.PIC_OneButtonGo.Cursor = System.Windows.Forms.Cursors.Default
        Me.PIC_OneButtonGo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PIC_OneButtonGo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PIC_OneButtonGo.Image = CType(resources.GetObject("PIC_OneButtonGo.Image"), System.Drawing.Image)
        Me.PIC_OneButtonGo.Location = New System.Drawing.Point(202, 168)
        Me.PIC_OneButtonGo.Name = "PIC_OneButtonGo"
        Me.PIC_OneButtonGo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PIC_OneButtonGo.Size = New System.Drawing.Size(69, 69)
        Me.PIC_OneButtonGo.TabIndex = 8
        Me.PIC_OneButtonGo.TabStop = False
        '
        'PAN_Verlauf
        '
        Me.PAN_Verlauf.Controls.Add(Me.Panel1)
        Me.PAN_Verlauf.Controls.Add(Me.Panel17)
        Me.PAN_Verlauf.Controls.Add(Me.Panel14)
        Me.PAN_Verlauf.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PAN_Verlauf.Location = New System.Drawing.Point(0, 243)
        Me.PAN_Verlauf.Name = "PAN_Verlauf"
        Me.PAN_Verlauf.Size = New System.Drawing.Size(302, 51)
        Me.PAN_Verlauf.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnBack)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(302, 33)
        Me.Panel1.TabIndex = 13
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.btnBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBack.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBack.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.Black
        Me.btnBack.Location = New System.Drawing.Point(31, 0)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBack.Size = New System.Drawing.Size(100, 33)
        Me.btnBack.TabIndex = 4
        Me.btnBack.Text = "back"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'Panel17
        '
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel17.Location = New System.Drawing.Point(0, 1)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(302, 6)
        Me.Panel17.TabIndex = 12
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(302, 1)
        Me.Panel14.TabIndex = 9
        '
        'Panel5
        '
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(31, 137)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(240, 6)
        Me.Panel5.TabIndex = 11
        '
        'Panel6
        '
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(31, 237)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(240, 6)
        Me.Panel6.TabIndex = 12
        '
        'Panel7
        '
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(31, 243)
        Me.Panel7.TabIndex = 13
        '
        'Panel8
        '
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel8.Location = New System.Drawing.Point(271, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(31, 243)
        Me.Panel8.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(172, 218)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 16)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "F8"
        '
        'PIC_OneButtonGo2
        '
        Me.PIC_OneButtonGo2.BackColor = System.Drawing.Color.White
        Me.PIC_OneButtonGo2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PIC_OneButtonGo2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PIC_OneButtonGo2.Image = CType(resources.GetObject("PIC_OneButtonGo2.Image"), System.Drawing.Image)
        Me.PIC_OneButtonGo2.InitialImage = CType(resources.GetObject("PIC_OneButtonGo2.InitialImage"), System.Drawing.Image)
        Me.PIC_OneButtonGo2.Location = New System.Drawing.Point(96, 168)
        Me.PIC_OneButtonGo2.Name = "PIC_OneButtonGo2"
        Me.PIC_OneButtonGo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PIC_OneButtonGo2.Size = New System.Drawing.Size(69, 69)
        Me.PIC_OneButtonGo2.TabIndex = 16
        Me.PIC_OneButtonGo2.TabStop = False
        Me.PIC_OneButtonGo2.Visible = False
        '
        'obgconfigF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnBack
        Me.ClientSize = New System.Drawing.Size(302, 294)
        Me.Controls.Add(Me.PIC_OneButtonGo2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.PIC_Key)
        Me.Controls.Add(Me.FRA_OneButtonGo)
        Me.Controls.Add(Me.PIC_OneButtonGo)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.PAN_Verlauf)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "obgconfigF"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "obgconfigF"
        CType(Me.PIC_Key, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FRA_OneButtonGo.ResumeLayout(False)
        CType(Me.PIC_OneButtonGo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PAN_Verlauf.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PIC_OneButtonGo2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents PIC_OneButtonGo2 As System.Windows.Forms.PictureBox
#End Region
End Class
