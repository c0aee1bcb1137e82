<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class eventsF
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(eventsF))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.DIA_ExportSave = New System.Windows.Forms.SaveFileDialog
		Me.LAB_Title = New System.Windows.Forms.Label
		Me.PIC_Top = New System.Windows.Forms.PictureBox
		Me.lblStatus = New System.Windows.Forms.Label
		Me.pbStatus = New System.Windows.Forms.ProgressBar
		Me.cmsEvents = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.cmsDevices = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.imgSmallIcons = New System.Windows.Forms.ImageList(Me.components)
		Me.TimerMenuAction = New System.Windows.Forms.Timer(Me.components)
		Me.Panel2 = New System.Windows.Forms.Panel
		Me.Panel3 = New System.Windows.Forms.Panel
		Me.Panel4 = New System.Windows.Forms.Panel
		Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
		Me.DeviceTree = New System.Windows.Forms.TreeView
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.EventList = New System.Windows.Forms.ListView
		Me.TXT_DeviceName = New System.Windows.Forms.Label
		Me.Panel9 = New System.Windows.Forms.Panel
		Me.Panel8 = New System.Windows.Forms.Panel
		Me.Panel7 = New System.Windows.Forms.Panel
		Me.Panel6 = New System.Windows.Forms.Panel
		Me.PAN_Verlauf = New System.Windows.Forms.Panel
		Me.Panel5 = New System.Windows.Forms.Panel
		Me.Panel10 = New System.Windows.Forms.Panel
		Me.BUT_ReadInEventsNow = New System.Windows.Forms.Button
		Me.btnBack = New System.Windows.Forms.Button
		Me.Panel17 = New System.Windows.Forms.Panel
		Me.Panel14 = New System.Windows.Forms.Panel
		CType(Me.PIC_Top, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel2.SuspendLayout()
		Me.Panel4.SuspendLayout()
		Me.SplitContainer1.Panel1.SuspendLayout()
		Me.SplitContainer1.Panel2.SuspendLayout()
		Me.SplitContainer1.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.PAN_Verlauf.SuspendLayout()
		Me.Panel5.SuspendLayout()
		Me.Panel10.SuspendLayout()
		Me.SuspendLayout()
		'
		'DIA_ExportSave
		'
		Me.DIA_ExportSave.FilterIndex = 0
		'
		'LAB_Title
		'
		Me.LAB_Title.BackColor = System.Drawing.SystemColors.Window
		Me.LAB_Title.Cursor = System.Windows.Forms.Cursors.Default
		Me.LAB_Title.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LAB_Title.ForeColor = System.Drawing.Color.Black
		Me.LAB_Title.Location = New System.Drawing.Point(27, 19)
		Me.LAB_Title.Name = "LAB_Title"
		Me.LAB_Title.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LAB_Title.Size = New System.Drawing.Size(200, 25)
		Me.LAB_Title.TabIndex = 0
		Me.LAB_Title.Text = "Events"
		'
		'PIC_Top
		'
		Me.PIC_Top.Cursor = System.Windows.Forms.Cursors.Default
		Me.PIC_Top.Location = New System.Drawing.Point(12, 12)
		Me.PIC_Top.Name = "PIC_Top"
		Me.PIC_Top.Size = New System.Drawing.Size(32, 32)
		Me.PIC_Top.TabIndex = 0
		Me.PIC_Top.TabStop = False
		'
		'lblStatus
		'
		Me.lblStatus.BackColor = System.Drawing.Color.Transparent
		Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStatus.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStatus.ForeColor = System.Drawing.Color.Black
		Me.lblStatus.Location = New System.Drawing.Point(106, 0)
		Me.lblStatus.Name = "lblStatus"
		Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStatus.Size = New System.Drawing.Size(50, 33)
		Me.lblStatus.TabIndex = 1
		Me.lblStatus.Text = "100%"
		Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.lblStatus.UseMnemonic = False
		'
		'pbStatus
		'
		Me.pbStatus.BackColor = System.Drawing.SystemColors.Window
		Me.pbStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer))
		Me.pbStatus.Location = New System.Drawing.Point(0, 6)
		Me.pbStatus.Name = "pbStatus"
		Me.pbStatus.Size = New System.Drawing.Size(100, 21)
		Me.pbStatus.Style = System.Windows.Forms.ProgressBarStyle.Continuous
		Me.pbStatus.TabIndex = 0
		'
		'cmsEvents
		'
		Me.cmsEvents.Name = "cmsDevices"
		Me.cmsEvents.Size = New System.Drawing.Size(61, 4)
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
		Me.imgSmallIcons.Images.SetKeyName(0, "arrowICO16.bmp")
		Me.imgSmallIcons.Images.SetKeyName(1, "stg-oem-16.ico")
		Me.imgSmallIcons.Images.SetKeyName(2, "AM_ICO16.bmp")
		Me.imgSmallIcons.Images.SetKeyName(3, "knauf_16x16_3D_gruen.ico")
		Me.imgSmallIcons.Images.SetKeyName(4, "PROT_BATWARN.bmp")
		Me.imgSmallIcons.Images.SetKeyName(5, "GUARD_ICO16.png")
		'
		'TimerMenuAction
		'
		Me.TimerMenuAction.Interval = 300
		'
		'Panel2
		'
		Me.Panel2.Controls.Add(Me.LAB_Title)
		Me.Panel2.Controls.Add(Me.Panel3)
		Me.Panel2.Controls.Add(Me.PIC_Top)
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel2.Location = New System.Drawing.Point(0, 0)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(792, 48)
		Me.Panel2.TabIndex = 0
		'
		'Panel3
		'
		Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer))
		Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel3.Location = New System.Drawing.Point(0, 47)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(792, 1)
		Me.Panel3.TabIndex = 0
		'
		'Panel4
		'
		Me.Panel4.Controls.Add(Me.SplitContainer1)
		Me.Panel4.Controls.Add(Me.Panel9)
		Me.Panel4.Controls.Add(Me.Panel8)
		Me.Panel4.Controls.Add(Me.Panel7)
		Me.Panel4.Controls.Add(Me.Panel6)
		Me.Panel4.Controls.Add(Me.PAN_Verlauf)
		Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel4.Location = New System.Drawing.Point(0, 48)
		Me.Panel4.Name = "Panel4"
		Me.Panel4.Size = New System.Drawing.Size(792, 525)
		Me.Panel4.TabIndex = 0
		'
		'SplitContainer1
		'
		Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SplitContainer1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SplitContainer1.Location = New System.Drawing.Point(31, 6)
		Me.SplitContainer1.Name = "SplitContainer1"
		'
		'SplitContainer1.Panel1
		'
		Me.SplitContainer1.Panel1.Controls.Add(Me.DeviceTree)
		'
		'SplitContainer1.Panel2
		'
		Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
		Me.SplitContainer1.Panel2.Controls.Add(Me.TXT_DeviceName)
		Me.SplitContainer1.Size = New System.Drawing.Size(730, 462)
		Me.SplitContainer1.SplitterDistance = 151
		Me.SplitContainer1.TabIndex = 0
		'
		'DeviceTree
		'
		Me.DeviceTree.ContextMenuStrip = Me.cmsDevices
		Me.DeviceTree.Dock = System.Windows.Forms.DockStyle.Fill
		Me.DeviceTree.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DeviceTree.ForeColor = System.Drawing.Color.Black
		Me.DeviceTree.HideSelection = False
		Me.DeviceTree.ImageIndex = 0
		Me.DeviceTree.ImageList = Me.imgSmallIcons
		Me.DeviceTree.Location = New System.Drawing.Point(0, 0)
		Me.DeviceTree.Name = "DeviceTree"
		Me.DeviceTree.SelectedImageIndex = 0
		Me.DeviceTree.Size = New System.Drawing.Size(151, 462)
		Me.DeviceTree.TabIndex = 0
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.EventList)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel1.Location = New System.Drawing.Point(0, 21)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(575, 441)
		Me.Panel1.TabIndex = 0
		'
		'EventList
		'
		Me.EventList.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
		Me.EventList.ContextMenuStrip = Me.cmsEvents
		Me.EventList.Dock = System.Windows.Forms.DockStyle.Fill
		Me.EventList.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EventList.ForeColor = System.Drawing.Color.Black
		Me.EventList.Location = New System.Drawing.Point(0, 0)
		Me.EventList.Name = "EventList"
		Me.EventList.Size = New System.Drawing.Size(575, 441)
		Me.EventList.TabIndex = 0
		Me.EventList.UseCompatibleStateImageBehavior = False
		Me.EventList.View = System.Windows.Forms.View.Details
		'
		'TXT_DeviceName
		'
		Me.TXT_DeviceName.Dock = System.Windows.Forms.DockStyle.Top
		Me.TXT_DeviceName.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TXT_DeviceName.Location = New System.Drawing.Point(0, 0)
		Me.TXT_DeviceName.Name = "TXT_DeviceName"
		Me.TXT_DeviceName.Size = New System.Drawing.Size(575, 21)
		Me.TXT_DeviceName.TabIndex = 0
		'
		'Panel9
		'
		Me.Panel9.Dock = System.Windows.Forms.DockStyle.Right
		Me.Panel9.Location = New System.Drawing.Point(761, 6)
		Me.Panel9.Name = "Panel9"
		Me.Panel9.Size = New System.Drawing.Size(31, 462)
		Me.Panel9.TabIndex = 3
		'
		'Panel8
		'
		Me.Panel8.Dock = System.Windows.Forms.DockStyle.Left
		Me.Panel8.Location = New System.Drawing.Point(0, 6)
		Me.Panel8.Name = "Panel8"
		Me.Panel8.Size = New System.Drawing.Size(31, 462)
		Me.Panel8.TabIndex = 1
		'
		'Panel7
		'
		Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel7.Location = New System.Drawing.Point(0, 468)
		Me.Panel7.Name = "Panel7"
		Me.Panel7.Size = New System.Drawing.Size(792, 6)
		Me.Panel7.TabIndex = 2
		'
		'Panel6
		'
		Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel6.Location = New System.Drawing.Point(0, 0)
		Me.Panel6.Name = "Panel6"
		Me.Panel6.Size = New System.Drawing.Size(792, 6)
		Me.Panel6.TabIndex = 0
		'
		'PAN_Verlauf
		'
		Me.PAN_Verlauf.Controls.Add(Me.Panel5)
		Me.PAN_Verlauf.Controls.Add(Me.Panel17)
		Me.PAN_Verlauf.Controls.Add(Me.Panel14)
		Me.PAN_Verlauf.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.PAN_Verlauf.Location = New System.Drawing.Point(0, 474)
		Me.PAN_Verlauf.Name = "PAN_Verlauf"
		Me.PAN_Verlauf.Size = New System.Drawing.Size(792, 51)
		Me.PAN_Verlauf.TabIndex = 0
		'
		'Panel5
		'
		Me.Panel5.Controls.Add(Me.Panel10)
		Me.Panel5.Controls.Add(Me.btnBack)
		Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel5.Location = New System.Drawing.Point(0, 7)
		Me.Panel5.Name = "Panel5"
		Me.Panel5.Size = New System.Drawing.Size(792, 33)
		Me.Panel5.TabIndex = 0
		'
		'Panel10
		'
		Me.Panel10.Controls.Add(Me.BUT_ReadInEventsNow)
		Me.Panel10.Controls.Add(Me.lblStatus)
		Me.Panel10.Controls.Add(Me.pbStatus)
		Me.Panel10.Dock = System.Windows.Forms.DockStyle.Right
		Me.Panel10.Location = New System.Drawing.Point(275, 0)
		Me.Panel10.Name = "Panel10"
		Me.Panel10.Size = New System.Drawing.Size(517, 33)
		Me.Panel10.TabIndex = 1
		'
		'BUT_ReadInEventsNow
		'
		Me.BUT_ReadInEventsNow.BackColor = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(199, Byte), Integer), CType(CType(199, Byte), Integer))
		Me.BUT_ReadInEventsNow.Cursor = System.Windows.Forms.Cursors.Default
		Me.BUT_ReadInEventsNow.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BUT_ReadInEventsNow.ForeColor = System.Drawing.Color.Black
		Me.BUT_ReadInEventsNow.Location = New System.Drawing.Point(162, 0)
		Me.BUT_ReadInEventsNow.Name = "BUT_ReadInEventsNow"
		Me.BUT_ReadInEventsNow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BUT_ReadInEventsNow.Size = New System.Drawing.Size(324, 33)
		Me.BUT_ReadInEventsNow.TabIndex = 2
		Me.BUT_ReadInEventsNow.Text = "BUT_ReadInEventsNow"
		Me.BUT_ReadInEventsNow.UseVisualStyleBackColor = False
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
		Me.btnBack.TabIndex = 0
		Me.btnBack.Text = "back"
		Me.btnBack.UseVisualStyleBackColor = False
		'
		'Panel17
		'
		Me.Panel17.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel17.Location = New System.Drawing.Point(0, 1)
		Me.Panel17.Name = "Panel17"
		Me.Panel17.Size = New System.Drawing.Size(792, 6)
		Me.Panel17.TabIndex = 1
		'
		'Panel14
		'
		Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(51, Byte), Integer))
		Me.Panel14.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel14.Location = New System.Drawing.Point(0, 0)
		Me.Panel14.Name = "Panel14"
		Me.Panel14.Size = New System.Drawing.Size(792, 1)
		Me.Panel14.TabIndex = 0
		'
		'eventsF
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.BackColor = System.Drawing.Color.White
		Me.CancelButton = Me.btnBack
		Me.ClientSize = New System.Drawing.Size(792, 573)
		Me.Controls.Add(Me.Panel4)
		Me.Controls.Add(Me.Panel2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Location = New System.Drawing.Point(4, 23)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(800, 600)
		Me.Name = "eventsF"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "eventsF"
		CType(Me.PIC_Top, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel2.ResumeLayout(False)
		Me.Panel4.ResumeLayout(False)
		Me.SplitContainer1.Panel1.ResumeLayout(False)
		Me.SplitContainer1.Panel2.ResumeLayout(False)
		Me.SplitContainer1.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		Me.PAN_Verlauf.ResumeLayout(False)
		Me.Panel5.ResumeLayout(False)
		Me.Panel10.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region
	Public WithEvents LAB_Title As System.Windows.Forms.Label
	Public WithEvents PIC_Top As System.Windows.Forms.PictureBox
    Public WithEvents lblStatus As System.Windows.Forms.Label
	Friend WithEvents pbStatus As ProgressBar
	Friend WithEvents imgSmallIcons As ImageList
	Friend WithEvents cmsDevices As ContextMenuStrip
	Public WithEvents TimerMenuAction As Timer
	Friend WithEvents cmsEvents As ContextMenuStrip
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents DeviceTree As TreeView
    Friend WithEvents EventList As ListView
    Friend WithEvents TXT_DeviceName As Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PAN_Verlauf As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Public WithEvents btnBack As System.Windows.Forms.Button
	Friend WithEvents Panel17 As System.Windows.Forms.Panel
	Friend WithEvents Panel14 As System.Windows.Forms.Panel
	Friend WithEvents Panel6 As System.Windows.Forms.Panel
	Friend WithEvents Panel7 As System.Windows.Forms.Panel
	Friend WithEvents Panel8 As System.Windows.Forms.Panel
	Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Public WithEvents BUT_ReadInEventsNow As System.Windows.Forms.Button
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
	Public DIA_ExportSave As SaveFileDialog
End Class
