<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class devicesF
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(devicesF))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerMenuAction = New System.Windows.Forms.Timer(Me.components)
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.picTop = New System.Windows.Forms.PictureBox()
        Me.txtDevCnt = New System.Windows.Forms.TextBox()
        Me.lvDevices = New System.Windows.Forms.ListView()
        Me.cmsDevices = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.imgSmallIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.panelVerlauf = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btnAddDevice = New System.Windows.Forms.Button()
        Me.btnService = New System.Windows.Forms.Button()
        Me.btnRFConfig = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.panelVerlauf.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'TimerMenuAction
        '
        Me.TimerMenuAction.Interval = 300
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.SystemColors.Window
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(27, 19)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(200, 25)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Devices"
        '
        'picTop
        '
        Me.picTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTop.Location = New System.Drawing.Point(12, 12)
        Me.picTop.Name = "picTop"
        Me.picTop.Size = New System.Drawing.Size(32, 32)
        Me.picTop.TabIndex = 1
        Me.picTop.TabStop = False
        '
        'txtDevCnt
        '
        Me.txtDevCnt.AcceptsReturn = True
        Me.txtDevCnt.BackColor = System.Drawing.SystemColors.Window
        Me.txtDevCnt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDevCnt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDevCnt.Enabled = False
        Me.txtDevCnt.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDevCnt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDevCnt.Location = New System.Drawing.Point(184, 24)
        Me.txtDevCnt.MaxLength = 0
        Me.txtDevCnt.Name = "txtDevCnt"
        Me.txtDevCnt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDevCnt.Size = New System.Drawing.Size(48, 14)
        Me.txtDevCnt.TabIndex = 1
        Me.txtDevCnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lvDevices
        '
        Me.lvDevices.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.lvDevices.ContextMenuStrip = Me.cmsDevices
        Me.lvDevices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvDevices.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvDevices.ForeColor = System.Drawing.Color.Black
        Me.lvDevices.FullRowSelect = True
        Me.lvDevices.HideSelection = False
        Me.lvDevices.Location = New System.Drawing.Point(0, 0)
        Me.lvDevices.MultiSelect = False
        Me.lvDevices.Name = "lvDevices"
        Me.lvDevices.ShowGroups = False
        Me.lvDevices.Size = New System.Drawing.Size(280, 342)
        Me.lvDevices.SmallImageList = Me.imgSmallIcons
        Me.lvDevices.TabIndex = 2
        Me.lvDevices.UseCompatibleStateImageBehavior = False
        Me.lvDevices.View = System.Windows.Forms.View.Details
        '
        'cmsDevices
        '
        Me.cmsDevices.Name = "cmsDevices"
        Me.cmsDevices.Size = New System.Drawing.Size(61, 4)
        '
        'imgSmallIcons
        '
        Me.imgSmallIcons.ImageStream = CType(resources.GetObject("imgSmallIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSmallIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.imgSmallIcons.Images.SetKeyName(0, "stg-oem-16.ico")
        Me.imgSmallIcons.Images.SetKeyName(1, "AM_ICO16.bmp")
        Me.imgSmallIcons.Images.SetKeyName(2, "knauf_16x16_3D_gruen.ico")
        Me.imgSmallIcons.Images.SetKeyName(3, "PROT_BATWARN.bmp")
        Me.imgSmallIcons.Images.SetKeyName(4, "GUARD_ICO16.png")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblTitle)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.picTop)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(342, 48)
        Me.Panel2.TabIndex = 8
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 47)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(342, 1)
        Me.Panel3.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lvDevices)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(31, 54)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(280, 342)
        Me.Panel4.TabIndex = 9
        '
        'panelVerlauf
        '
        Me.panelVerlauf.Controls.Add(Me.Panel1)
        Me.panelVerlauf.Controls.Add(Me.Panel17)
        Me.panelVerlauf.Controls.Add(Me.Panel14)
        Me.panelVerlauf.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelVerlauf.Location = New System.Drawing.Point(0, 402)
        Me.panelVerlauf.Name = "panelVerlauf"
        Me.panelVerlauf.Size = New System.Drawing.Size(342, 51)
        Me.panelVerlauf.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.btnBack)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(342, 33)
        Me.Panel1.TabIndex = 12
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btnAddDevice)
        Me.Panel5.Controls.Add(Me.btnService)
        Me.Panel5.Controls.Add(Me.btnRFConfig)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(200, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(142, 33)
        Me.Panel5.TabIndex = 2
        '
        'btnAddDevice
        '
        Me.btnAddDevice.BackColor = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.btnAddDevice.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAddDevice.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddDevice.ForeColor = System.Drawing.Color.Black
        Me.btnAddDevice.Location = New System.Drawing.Point(78, 0)
        Me.btnAddDevice.Name = "btnAddDevice"
        Me.btnAddDevice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnAddDevice.Size = New System.Drawing.Size(33, 33)
        Me.btnAddDevice.TabIndex = 4
        Me.btnAddDevice.Text = "+"
        Me.btnAddDevice.UseVisualStyleBackColor = False
        '
        'btnService
        '
        Me.btnService.BackColor = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.btnService.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnService.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnService.ForeColor = System.Drawing.Color.Black
        Me.btnService.Location = New System.Drawing.Point(39, 0)
        Me.btnService.Name = "btnService"
        Me.btnService.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnService.Size = New System.Drawing.Size(33, 33)
        Me.btnService.TabIndex = 3
        Me.btnService.Text = "SB"
        Me.btnService.UseVisualStyleBackColor = False
        Me.btnService.Visible = False
        '
        'btnRFConfig
        '
        Me.btnRFConfig.BackColor = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(199, Byte), Integer))
        Me.btnRFConfig.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRFConfig.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRFConfig.ForeColor = System.Drawing.Color.Black
        Me.btnRFConfig.Location = New System.Drawing.Point(0, 0)
        Me.btnRFConfig.Name = "btnRFConfig"
        Me.btnRFConfig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnRFConfig.Size = New System.Drawing.Size(33, 33)
        Me.btnRFConfig.TabIndex = 2
        Me.btnRFConfig.Text = "RF"
        Me.btnRFConfig.UseVisualStyleBackColor = False
        Me.btnRFConfig.Visible = False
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
        Me.btnBack.TabIndex = 1
        Me.btnBack.Text = "back"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'Panel17
        '
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel17.Location = New System.Drawing.Point(0, 1)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(342, 6)
        Me.Panel17.TabIndex = 11
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel14.Location = New System.Drawing.Point(0, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(342, 1)
        Me.Panel14.TabIndex = 8
        '
        'Panel6
        '
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 48)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(342, 6)
        Me.Panel6.TabIndex = 11
        '
        'Panel7
        '
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 396)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(342, 6)
        Me.Panel7.TabIndex = 12
        '
        'Panel8
        '
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel8.Location = New System.Drawing.Point(0, 54)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(31, 342)
        Me.Panel8.TabIndex = 13
        '
        'Panel9
        '
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel9.Location = New System.Drawing.Point(311, 54)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(31, 342)
        Me.Panel9.TabIndex = 14
        '
        'devicesF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnBack
        Me.ClientSize = New System.Drawing.Size(342, 453)
        Me.Controls.Add(Me.txtDevCnt)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.panelVerlauf)
        Me.Controls.Add(Me.Panel2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(350, 480)
        Me.Name = "devicesF"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DOM ELSmobile"
        CType(Me.picTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.panelVerlauf.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents TimerMenuAction As System.Windows.Forms.Timer
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents picTop As System.Windows.Forms.PictureBox
    Public WithEvents txtDevCnt As System.Windows.Forms.TextBox
    Friend WithEvents lvDevices As System.Windows.Forms.ListView
    Friend WithEvents imgSmallIcons As System.Windows.Forms.ImageList
    Friend WithEvents cmsDevices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents panelVerlauf As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Public WithEvents btnAddDevice As System.Windows.Forms.Button
    Public WithEvents btnService As System.Windows.Forms.Button
    Public WithEvents btnRFConfig As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
End Class
